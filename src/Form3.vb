''' <summary>
''' Places the form just right of Form1 on load, clears one of two bitmaps when ButtonClear is
''' clicked, and steps a colour index through 0 to 15 on each Tcolor click.
''' </summary>
Public Class Form3
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(Form1.Width, 0)
    End Sub

    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        ' The button stays hidden while clearing runs, and DoEvents lets that change repaint
        ' before the work starts.
        ButtonClear.Visible = False
        Application.DoEvents()
        ' A methode of 0 clears bmp2 under index 2, and any other value clears bmp3 under index 3.
        If methode = 0 Then BitmapClear(2, bmp2) Else BitmapClear(3, bmp3)
        Application.DoEvents()
        ButtonClear.Visible = True
        Application.DoEvents()
    End Sub

    Private Sub Tcolor_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tcolor.MouseClick
        color3 = color3 + 1
        ' Wraps the index, so a click at 15 gives 0.
        If color3 > 15 Then color3 = 0
        If color3 < 7 Or color3 = 9 Then
            Tcolor.ForeColor = QBcolor(15)
        Else
            Tcolor.ForeColor = QBcolor(0)
        End If
        Tcolor.Text = color3
        Tcolor.BackColor = QBcolor(color3)
    End Sub

    Private Sub La_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles La.Click

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub Tcolor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tcolor.TextChanged

    End Sub
End Class
