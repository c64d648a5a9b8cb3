<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
  Inherits System.Windows.Forms.Form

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

  Private components As System.ComponentModel.IContainer

  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.lvEmails = New System.Windows.Forms.ListView()
    Me.chAddress = New System.Windows.Forms.ColumnHeader()
    Me.chResult = New System.Windows.Forms.ColumnHeader()
    Me.chDetails = New System.Windows.Forms.ColumnHeader()
    Me.chSuggestion = New System.Windows.Forms.ColumnHeader()
    Me.chTranscript = New System.Windows.Forms.ColumnHeader()
    Me.bAdd = New System.Windows.Forms.Button()
    Me.bVerify = New System.Windows.Forms.Button()
    Me.bUpdate = New System.Windows.Forms.Button()
    Me.bAbout = New System.Windows.Forms.Button()
    Me.SuspendLayout()
    '
    'lvEmails
    '
    Me.lvEmails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lvEmails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chAddress, Me.chResult, Me.chDetails, Me.chSuggestion, Me.chTranscript})
    Me.lvEmails.FullRowSelect = True
    Me.lvEmails.Location = New System.Drawing.Point(9, 9)
    Me.lvEmails.Name = "lvEmails"
    Me.lvEmails.Size = New System.Drawing.Size(766, 400)
    Me.lvEmails.TabIndex = 0
    Me.lvEmails.View = System.Windows.Forms.View.Details
    '
    'columns
    '
    Me.chAddress.Text = "Email Address"
    Me.chAddress.Width = 180
    Me.chResult.Text = "Result"
    Me.chResult.Width = 110
    Me.chDetails.Text = "Details"
    Me.chDetails.Width = 200
    Me.chSuggestion.Text = "Suggestion"
    Me.chSuggestion.Width = 80
    Me.chTranscript.Text = "Detail Information"
    Me.chTranscript.Width = 400
    '
    'bAdd
    '
    Me.bAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.bAdd.Location = New System.Drawing.Point(9, 418)
    Me.bAdd.Name = "bAdd"
    Me.bAdd.Size = New System.Drawing.Size(90, 27)
    Me.bAdd.TabIndex = 1
    Me.bAdd.Text = "Add"
    '
    'bVerify
    '
    Me.bVerify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.bVerify.Location = New System.Drawing.Point(105, 418)
    Me.bVerify.Name = "bVerify"
    Me.bVerify.Size = New System.Drawing.Size(90, 27)
    Me.bVerify.TabIndex = 2
    Me.bVerify.Text = "Verify"
    '
    'bUpdate
    '
    Me.bUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.bUpdate.Location = New System.Drawing.Point(525, 418)
    Me.bUpdate.Name = "bUpdate"
    Me.bUpdate.Size = New System.Drawing.Size(154, 27)
    Me.bUpdate.TabIndex = 3
    Me.bUpdate.Text = "Check for Updates"
    '
    'bAbout
    '
    Me.bAbout.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.bAbout.Location = New System.Drawing.Point(685, 418)
    Me.bAbout.Name = "bAbout"
    Me.bAbout.Size = New System.Drawing.Size(90, 27)
    Me.bAbout.TabIndex = 4
    Me.bAbout.Text = "About"
    '
    'Main
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(784, 454)
    Me.Controls.Add(Me.lvEmails)
    Me.Controls.Add(Me.bAdd)
    Me.Controls.Add(Me.bVerify)
    Me.Controls.Add(Me.bUpdate)
    Me.Controls.Add(Me.bAbout)
    Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Name = "Main"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "SytaVex eMail Verifier"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents lvEmails As System.Windows.Forms.ListView
  Friend WithEvents chAddress As System.Windows.Forms.ColumnHeader
  Friend WithEvents chResult As System.Windows.Forms.ColumnHeader
  Friend WithEvents chDetails As System.Windows.Forms.ColumnHeader
  Friend WithEvents chSuggestion As System.Windows.Forms.ColumnHeader
  Friend WithEvents chTranscript As System.Windows.Forms.ColumnHeader
  Friend WithEvents bAdd As System.Windows.Forms.Button
  Friend WithEvents bVerify As System.Windows.Forms.Button
  Friend WithEvents bUpdate As System.Windows.Forms.Button
  Friend WithEvents bAbout As System.Windows.Forms.Button

End Class
