''' <summary>
''' Places the form at the left screen edge, directly below Form1, on load.
''' </summary>
Public Class Form2
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, Form1.Height)
    End Sub
End Class
