''' <summary>
''' The dialog F4 opens from the portfolio. Its caller hands it nothing, so it only opens and
''' closes.
''' </summary>
Public Class modShare
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnClose As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(110, 60)
        Me.btnClose.Text = "&Close"
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(300, 110)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "modShare"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modify Share"
    End Sub
End Class
