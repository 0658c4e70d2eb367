Public Class Form2
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim w As Object = Form1.Width
        Dim H As Object = Form1.Height
        ' Opens at the left edge, directly below Form1.
        Me.Location = New Point(0, H)
    End Sub
End Class
