''' <summary>
''' The dialog that Button20 shows when the process monitor starts; its OK button closes it
''' through its DialogResult.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class FormStart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the space above the button and centres its text.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Docked along the bottom; its OK DialogResult closes the dialog, and AcceptButton lets Enter
    ''' click it.
    ''' </summary>
    Friend WithEvents ButtonOK As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Text = "The Process Monitor Has Started."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ButtonOK.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Text = "OK"
        Me.AcceptButton = Me.ButtonOK
        Me.ClientSize = New System.Drawing.Size(320, 120)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Text = "System Security Expert"
    End Sub
End Class
