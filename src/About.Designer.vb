<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container
        Me.pbProdLogo = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.bOK = New System.Windows.Forms.Button
        Me.lCUName = New System.Windows.Forms.Label
        Me.lLicensed = New System.Windows.Forms.Label
        Me.lCopyright = New System.Windows.Forms.Label
        Me.lVer = New System.Windows.Forms.Label
        Me.lMember = New System.Windows.Forms.Label
        Me.lLicenseType = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pbProdLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbProdLogo
        '
        Me.pbProdLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbProdLogo.Image = Global.My.Resources.Resources.logo120
        Me.pbProdLogo.Location = New System.Drawing.Point(0, 0)
        Me.pbProdLogo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.pbProdLogo.Name = "pbProdLogo"
        Me.pbProdLogo.Size = New System.Drawing.Size(120, 120)
        Me.pbProdLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbProdLogo.TabIndex = 0
        Me.pbProdLogo.TabStop = False
        Me.tt.SetToolTip(Me.pbProdLogo, "Visits SytaVex eMail Verifier's homepage.")
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.bOK)
        Me.Panel1.Controls.Add(Me.lCUName)
        Me.Panel1.Controls.Add(Me.lLicensed)
        Me.Panel1.Controls.Add(Me.lCopyright)
        Me.Panel1.Controls.Add(Me.lVer)
        Me.Panel1.Controls.Add(Me.lMember)
        Me.Panel1.Controls.Add(Me.lLicenseType)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.pbProdLogo)
        Me.Panel1.Location = New System.Drawing.Point(9, 9)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(499, 194)
        Me.Panel1.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(-1, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(583, 1)
        Me.Label2.TabIndex = 9
        '
        'bOK
        '
        Me.bOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bOK.Location = New System.Drawing.Point(424, 151)
        Me.bOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(66, 27)
        Me.bOK.TabIndex = 8
        Me.bOK.Text = "OK"
        Me.bOK.UseVisualStyleBackColor = True
        '
        'lCUName
        '
        Me.lCUName.AutoSize = True
        Me.lCUName.ForeColor = System.Drawing.Color.Blue
        Me.lCUName.Location = New System.Drawing.Point(9, 169)
        Me.lCUName.Name = "lCUName"
        Me.lCUName.Size = New System.Drawing.Size(84, 16)
        Me.lCUName.TabIndex = 7
        Me.lCUName.Text = "Licensed to..."
        '
        'lLicensed
        '
        Me.lLicensed.AutoSize = True
        Me.lLicensed.Location = New System.Drawing.Point(9, 144)
        Me.lLicensed.Name = "lLicensed"
        Me.lLicensed.Size = New System.Drawing.Size(157, 16)
        Me.lLicensed.TabIndex = 4
        Me.lLicensed.Text = "This product is licensed to"
        '
        'lCopyright
        '
        Me.lCopyright.AutoSize = True
        Me.lCopyright.Location = New System.Drawing.Point(129, 109)
        Me.lCopyright.Name = "lCopyright"
        Me.lCopyright.Size = New System.Drawing.Size(74, 16)
        Me.lCopyright.TabIndex = 5
        Me.lCopyright.Text = "Copyright..."
        '
        'lVer
        '
        Me.lVer.AutoSize = True
        Me.lVer.Location = New System.Drawing.Point(129, 84)
        Me.lVer.Name = "lVer"
        Me.lVer.Size = New System.Drawing.Size(63, 16)
        Me.lVer.TabIndex = 4
        Me.lVer.Text = "Version..."
        '
        'lMember
        '
        Me.lMember.AutoSize = True
        Me.lMember.Location = New System.Drawing.Point(129, 59)
        Me.lMember.Name = "lMember"
        Me.lMember.Size = New System.Drawing.Size(236, 16)
        Me.lMember.TabIndex = 4
        Me.lMember.Text = "Member of SytaVex Software eMail Solution"
        '
        'lLicenseType
        '
        Me.lLicenseType.AutoSize = True
        Me.lLicenseType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lLicenseType.ForeColor = System.Drawing.Color.Blue
        Me.lLicenseType.Location = New System.Drawing.Point(129, 34)
        Me.lLicenseType.Name = "lLicenseType"
        Me.lLicenseType.Size = New System.Drawing.Size(103, 16)
        Me.lLicenseType.TabIndex = 3
        Me.lLicenseType.Text = "License Type..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(129, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "SytaVex eMail Verifier"
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'About
        '
        Me.AcceptButton = Me.bOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bOK
        Me.ClientSize = New System.Drawing.Size(516, 212)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About SytaVex eMail Verifier"
        CType(Me.pbProdLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbProdLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lLicenseType As System.Windows.Forms.Label
    Friend WithEvents lVer As System.Windows.Forms.Label
    Friend WithEvents lMember As System.Windows.Forms.Label
    Friend WithEvents lCopyright As System.Windows.Forms.Label
    Friend WithEvents lCUName As System.Windows.Forms.Label
    Friend WithEvents lLicensed As System.Windows.Forms.Label
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
