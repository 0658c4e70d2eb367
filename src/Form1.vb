Public Class Form1
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The 16-colour palette that Main and Form3 draw with.
        For i As Integer = 0 To 15
            QBcolor(i) = ColorTranslator.FromWin32(Information.QBColor(i))
        Next i
    End Sub

    Private Sub ButtonCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCalc.Click
        c = ReadField(Tc)
        dt = ReadField(Tdt)
        dtinit = dt
        x1init = ReadField(Tx1init)
        x2init = ReadField(Tx2init)
        methode = ReadField(Tmethode)
        Main()
    End Sub

    Private Sub ButtonEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnd.Click
        ' Stop ends the running Main at its next step, End closes the program.
        If ButtonEnd.Text = "Stop" Then stopcmd = 1 Else Me.Close()
    End Sub

    ' Reads a field the way Main does: a comma is written back as a period, then Val.
    Private Function ReadField(ByVal field As TextBox) As Double
        Dim anstring As String = ""
        Teststring(field.Text, anstring)
        field.Text = anstring
        ReadField = Val(field.Text)
    End Function
End Class
