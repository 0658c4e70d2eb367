Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports WindowsApplication1
Imports WindowsApplication1.Module1
Imports Xunit

' Module1 and the forms' default instances are shared state: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test drives Form1 and Form3 through their default instances, which outlive any single test,
''' so the constructor below resets the fields and plots before each test.
''' </summary>
Public Class Jobs
    Private ReadOnly f As Form1 = WindowsApplication1.My.MyProject.Forms.Form1
    Private ReadOnly f3 As Form3 = WindowsApplication1.My.MyProject.Forms.Form3

    ' Form1 as it opens, with the fields reset to the defaults and a short run; the plots cleared.
    Public Sub New()
        ' Showing the forms creates their window handles, which StopEndsTheRunEarly needs for
        ' BeginInvoke.
        f.Show()
        f3.Show()
        f.Tn_object.Text = "2" : f.Titer.Text = "2000" : f.TMass1.Text = "1" : f.TMass2.Text = "1" : f.TMass3.Text = "0"
        f.Tpredsel.Text = "0" : f.Tc.Text = "1000" : f.Tdt.Text = "0.05" : f.Tx1init.Text = "10" : f.Tx2init.Text = "30" : f.Tmethode.Text = "0"
        BitmapClear(2, bmp2)
        BitmapClear(3, bmp3)
    End Sub

    ''' <summary>
    ''' Compares ARGB values instead of Color objects, because Color equality also compares the
    ''' name, and a named colour would not equal the same colour read back from a pixel.
    ''' </summary>
    Private Function Count(ByVal bmp As Bitmap, ByVal c As Color) As Integer
        Dim n As Integer = 0
        For ix As Integer = 0 To bmp.Width - 1
            For iy As Integer = 0 To bmp.Height - 1
                If bmp.GetPixel(ix, iy).ToArgb() = c.ToArgb() Then n += 1
            Next iy
        Next ix
        Return n
    End Function

    <Fact>
    Public Sub CalcTwoBodiesDrawsOrbitsAndSeparation()
        ' A comma is typed here so the test can check that ReadField writes the field back with a
        ' period.
        f.Tdt.Text = "0,05"
        f.ButtonCalc.PerformClick()
        Assert.Equal("0.05", f.Tdt.Text)
        ' The step count shown equals Titer, so the run went through all its steps without
        ' stopping early.
        Assert.Equal("2000", f.Tactive.Text)
        Assert.Equal("End", f.ButtonEnd.Text)
        Assert.True(Count(bmp1, Color.Black) > 10)
        Assert.True(Count(bmp1, Color.Green) > 10)
        Assert.True(Count(bmp2, QBcolor(color3)) > 500)
        ' Unequal masses: the separation's curve leaves the plot at the top.
        f.TMass2.Text = "2"
        ' The second run must still finish every step, even though its curve leaves the plot.
        f.ButtonCalc.PerformClick()
        Assert.Equal("2000", f.Tactive.Text)
    End Sub

    <Fact>
    Public Sub CalcThreeBodiesDrawsAndPlotsBodyTwo()
        ' The third body has a small mass of 0.01 and starts 40 out, so bodies 1 and 2 trace
        ' separate distance curves on bmp2.
        f.Tn_object.Text = "3" : f.Titer.Text = "7920" : f.TMass3.Text = "0.01" : f.Tx1init.Text = "5" : f.Tx2init.Text = "40"
        f.ButtonCalc.PerformClick()
        Assert.True(Count(bmp1, Color.Maroon) > 50)
        ' One sample a column: body 1's distance and body 2's stand apart in most columns.
        Dim twice As Integer = 0
        ' The columns run from 1 to 791 and the rows from 0 to 205, inside the 792 by 206 plot. A
        ' column counts only when exactly two of its pixels have the plot colour.
        For ix As Integer = 1 To 791
            Dim n As Integer = 0
            For iy As Integer = 0 To 205
                If bmp2.GetPixel(ix, iy).ToArgb() = QBcolor(color3).ToArgb() Then n += 1
            Next iy
            If n = 2 Then twice += 1
        Next ix
        ' The count is passed as the message, so a failure shows how many columns had two pixels.
        Assert.True(twice > 400, twice.ToString())
    End Sub

    <Fact>
    Public Sub CalcMethode1FitsTheRevolutions()
        ' Methode 1 makes the run fill Form3's fit fields; over 10000 steps with the defaults, the
        ' test expects 7 revolutions.
        f.Tmethode.Text = "1" : f.Titer.Text = "10000"
        f.ButtonCalc.PerformClick()
        Assert.Equal("7", f3.Trev.Text)
        Assert.NotEqual(0.0, Val(f3.Ta.Text))
        Assert.NotEqual(0.0, Val(f3.Tb.Text))
        Assert.NotEqual(0.0, Val(f3.Tpred.Text))
        ' More than 196 revolutions: the plot runs out of columns.
        f.Tc.Text = "0" : f.Tx1init.Text = "1.8" : f.Titer.Text = "21000"
        f.ButtonCalc.PerformClick()
        Assert.Equal("21000", f.Tactive.Text)
    End Sub

    <Fact>
    Public Sub StopEndsTheRunEarly()
        ' Tactive is cleared so that a value left from an earlier test cannot pass the check
        ' below.
        f.Titer.Text = "79200" : f.Tactive.Text = ""
        ' The queued click can only run while the calculation started on the next line lets the
        ' message loop work. By then ButtonEnd reads Stop, so the click sets stopcmd instead of
        ' closing the form.
        f.BeginInvoke(New MethodInvoker(AddressOf f.ButtonEnd.PerformClick))
        f.ButtonCalc.PerformClick()
        Assert.NotEqual("79200", f.Tactive.Text)
        Assert.Equal("End", f.ButtonEnd.Text)
    End Sub

    <Fact>
    Public Sub ClearClearsThePlotOfTheMethode()
        ' Both bitmaps get a red pixel so the test can see which one Clear wipes for each methode.
        bmp2.SetPixel(5, 5, Color.Red) : bmp3.SetPixel(5, 5, Color.Red)
        methode = 1
        f3.ButtonClear.PerformClick()
        ' 392 by 366 is bmp3's size, so every one of its 143472 pixels must be WhiteSmoke.
        Assert.Equal(392 * 366, Count(bmp3, Color.WhiteSmoke))
        Assert.Equal(Color.Red.ToArgb(), bmp2.GetPixel(5, 5).ToArgb())
        methode = 0
        f3.ButtonClear.PerformClick()
        Assert.Equal(792 * 206, Count(bmp2, Color.WhiteSmoke))
    End Sub

    <Fact>
    Public Sub ColourFieldAdvancesAndWraps()
        ' OnMouseClick is protected and TextBox has no PerformClick, so reflection raises the
        ' click the way a mouse would.
        Dim click = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Starting at 14, the first click gives 15, and the second wraps round to 0.
        color3 = 14
        click.Invoke(f3.Tcolor, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.Equal("15", f3.Tcolor.Text)
        click.Invoke(f3.Tcolor, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.Equal(0, color3)
        Assert.Equal("0", f3.Tcolor.Text)
        Assert.Equal(QBcolor(0), f3.Tcolor.BackColor)
    End Sub

    ' Retardation (c > 0) and the history (Tpredsel 1) each change where the bodies go.
    <Fact>
    Public Sub DelayAndPredictionChangeTheOrbit()
        f.Titer.Text = "800" : f.Tc.Text = "100"
        f.ButtonCalc.PerformClick()
        ' The first body's x after 800 steps with retardation, c = 100.
        Dim retarded As Double = x(0)
        f.Tpredsel.Text = "1"
        f.ButtonCalc.PerformClick()
        Dim predicted As Double = x(0)
        f.Tpredsel.Text = "0" : f.Tc.Text = "0"
        f.ButtonCalc.PerformClick()
        Assert.NotEqual(retarded, predicted)
        Assert.NotEqual(retarded, x(0))
    End Sub
End Class

''' <summary>
''' Calls the Module1 helpers directly; pi and G are module globals, set here before each test.
''' </summary>
Public Class Rules
    Public Sub New()
        pi = 4 * Math.Atan(1)
        G = 1
    End Sub

    ''' <summary>
    ''' The angle is measured from the positive x axis, within 0 to 360 degrees. For example, (2,
    ''' -1) gives 360 - 26.565 = 333.435; the test expects 0 for (-3, 0).
    ''' </summary>
    <Theory>
    <InlineData(1, 1, 45)>
    <InlineData(2, 1, 26.565051177)>
    <InlineData(-1, 1, 135)>
    <InlineData(-2, -1, 206.565051177)>
    <InlineData(1, -1, 315)>
    <InlineData(2, -1, 333.434948823)>
    <InlineData(0, -1, 270)>
    <InlineData(-3, 0, 0)>
    Public Sub GetatanRunsFrom0To360(ByVal dx As Double, ByVal dy As Double, ByVal degrees As Double)
        Assert.Equal(degrees, Getatan(dx, dy) * 180 / pi, 6)
    End Sub

    <Fact>
    Public Sub TeststringTurnsCommasIntoPeriods()
        Dim s As String = ""
        Teststring("1,5", s)
        Assert.Equal("1.5", s)
    End Sub

    <Fact>
    Public Sub InitialSplitsTheSeparationByTheMasses()
        Dim x0, y0, vx0, vy0, x1, y1, vx1, vy1 As Double
        ' With masses 3 and 1 and separation 4, each body sits at the other's share of the
        ' distance: 4·1/4 = 1 and -4·3/4 = -3.
        Initial(3, 1, 4, 1, 0, x0, y0, vx0, vy0, x1, y1, vx1, vy1)
        Assert.Equal(1.0, x0, 9)
        Assert.Equal(-3.0, x1, 9)
        ' Circular speeds that leave the centre of mass at rest.
        Assert.Equal(0.25, vy0, 9)
        ' Zero total momentum: 3·0.25 + vy1 = 0 gives vy1 = -0.75.
        Assert.Equal(0.0, 3 * vy0 + 1 * vy1, 9)
    End Sub

    <Fact>
    Public Sub PredictInterpolatesTheHistoryAndExtrapolatesPastIt()
        ' The history is xn = k and yn = 2k with dt = 0.01. A lag of 0.035 falls between samples 3
        ' and 4 and gives 3.5 and 7. A lag of 0.25 points to sample 25, past the last sample at
        ' 20, and is extrapolated along the same line.
        Dim xn(20), yn(20) As Double
        For k As Integer = 0 To 20
            xn(k) = k : yn(k) = 2 * k
        Next k
        dt = 0.01
        Predict(1, xn, yn, 0.035)
        Assert.Equal(3.5, xt(1), 9)
        Assert.Equal(7.0, yt(1), 9)
        Predict(1, xn, yn, 0.25)
        Assert.Equal(25.0, xt(1), 9)
        Assert.Equal(50.0, yt(1), 9)
    End Sub
End Class
