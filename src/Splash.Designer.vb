<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Splash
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
    Me.pbSplash = New System.Windows.Forms.PictureBox()
    CType(Me.pbSplash, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'pbSplash
    '
    Me.pbSplash.Image = Global.My.Resources.Resources.pro_splash
    Me.pbSplash.Location = New System.Drawing.Point(0, 0)
    Me.pbSplash.Name = "pbSplash"
    Me.pbSplash.Size = New System.Drawing.Size(466, 227)
    Me.pbSplash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
    Me.pbSplash.TabIndex = 0
    Me.pbSplash.TabStop = False
    '
    'Splash
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(474, 235)
    Me.ControlBox = False
    Me.Controls.Add(Me.pbSplash)
    Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Splash"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    CType(Me.pbSplash, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents pbSplash As System.Windows.Forms.PictureBox

End Class
