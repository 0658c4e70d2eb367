''' <summary>
''' Simulates two or three gravitating bodies whose pull on each other is delayed by a finite
''' propagation speed c, integrates them with a fixed time step and plots the result on three forms.
''' Main reads masses and options from Form1 and places the bodies in orbit through Initial. It then
''' loops: for every pair it finds the source's earlier (retarded) position, either by straight-line
''' back-extrapolation or by Predict over the position history buffers, then sums the accelerations,
''' moves all bodies and pushes the new positions into those buffers. With methode=1 it also detects
''' maxima of the body 0–1 separation, finds their direction with Getatan and fits a straight line
''' through these angles over orbit number. Module-level arrays carry all state between Main,
''' Predict and the plotting code, so Initial must run and the buffers must be filled before the
''' loop starts.
''' </summary>
Module Module1

    Const dim2 = 2 ' Zellenanzahl an prädiziertem Kraftwert
    ' für spline Zwischenauswertung
    Const dim4 = 20 ' Zellenanzahl an prädiziertem Kraftwert für
    ' Bahnverlaufsextrapolation die Kürzung auf 20
    ' funktioniert nur solange die Iterationen langsamer als e-20 dt
    '
    ' Es gibt 3 Prädiktionsmodi.
    ' Prädiktion beim eigentlichen Iterationmodus
    ' Bahextrapolation für pred=electrostat3j2
    ' hier auf dim4=20 gekürzt
    ' Spline Zwischenauswertung pred=spline scnd order
    ' Constant Prediction pred=const

    Public methode As Integer ' 0 elecorb
    ' 1 elecorb2 nicht relevant
    Public QBcolor(16) As Color
    Const black = 0 ' Klassenkonstante
    Const red = 12
    Const yellow = 14
    ''' <summary>
    ''' Propagation speed of the pull. Main uses rr/c as the delay, and any value of 0 or below
    ''' makes the delay zero, so forces then act instantaneously.
    ''' </summary>
    Public c As Double
    ''' <summary>
    ''' dt is the fixed integration step. Every delay is converted to a step count by dividing by
    ''' it, so it must be nonzero.
    ''' </summary>
    Public dt, tcalc As Double
    ''' <summary>
    ''' x1init sets the initial pair separation (doubled in methode 0), and x2init sets the distance
    ''' of body 2 from the common barycenter. dtinit appears only in debug output.
    ''' </summary>
    Public x1init, x2init, dtinit As Double
    ''' <summary>
    ''' Per-body state for up to three bodies, index 0 to 2. ax and ay are reset and summed anew in
    ''' each step.
    ''' </summary>
    Public m(2), x(2), y(2), vx(2), vy(2), ax(2), ay(2), pi, G As Double
    ''' <summary>
    ''' Retarded position of the source body as seen by the body currently being accelerated; it is
    ''' overwritten for every pair.
    ''' </summary>
    Public xt(2), yt(2) As Double
    Public xtold, ytold As Object
    ''' <summary>
    ''' Position histories, one pair of arrays per body. Index 0 is the newest step and index k is k
    ''' steps in the past, with 21 entries covering 20 steps.
    ''' </summary>
    Public x0(dim4), y0(dim4), x1(dim4), y1(dim4), x2(dim4), y2(dim4) As Double
    ''' <summary>
    ''' The last five separations of bodies 0 and 1 (index 0 newest), and the direction angles in
    ''' degrees at those same five steps.
    ''' </summary>
    Public rr1(4), atn1(4) As Double
    ''' <summary>
    ''' The bitmap sizes match width1/height1 and the two ScaleWidth3/ScaleHeight3 layouts that Main
    ''' sets up.
    ''' </summary>
    Public bmp1 As New Bitmap(320, 284)
    Public bmp2 As New Bitmap(792, 206)
    Public bmp3 As New Bitmap(392, 366)
    ''' <summary>
    ''' color3 is a QBcolor index used for the plotted curves. stopcmd=1 ends the main loop at its
    ''' next step.
    ''' </summary>
    Public color3, stopcmd As Integer
    Public ScaleWidth3, ScaleHeight3, buffersize As Integer


    ''' <summary>
    ''' Runs one whole simulation. The loop runs titer+1 steps, or fewer if stopcmd becomes 1 during
    ''' one of the DoEvents calls.
    ''' </summary>
    Sub Main()

        Dim niter, ni, i, j, zoom, nrefresh As Object
        Dim rr, rsq, r3, tmp, t0, t1, t2 As Object
        Dim x11, y11, prec, pred, scale As Object
        Dim qnormal, phi0, phiOffset, orbs, center As Object
        Dim coefA, coefB, parA, diff1, diff2, rmax As Object
        Dim atnMax, atnFirst, atnSum, angleRef As Object
        Dim sumN, sumX, sumXb, sumXX, sumY, sumXY As Object
        Dim xc, yc, vxc, vyc, vxbase, vybase As Object
        Dim width1, height1, width3, height3, xpos As Object
        Dim ti1j0, ti2j0, dx, dy, profile As Object
        Dim Tvalues As Object
        Dim px, py As Integer
        Dim color1 As Color
        Dim anstring As String
        Dim Tpredsel, titer, tn_object As Object

        buffersize = 2

        Debug.Print("methode" & Str(methode))
        pi = 4 * Math.Atan(1)
        profile = 0
        zoom = 3
        G = 1
        niter = 100000
        orbs = 0
        stopcmd = 0
        yc = 0
        xc = 0
        vxc = 0
        vyc = 0
        width1 = 0
        height1 = 0
        width3 = 0
        height3 = 0
        anstring = ""
        ' Tpredsel keeps the raw text. The later test Tpredsel = 1 compares it as a number through
        ' late binding.
        Tpredsel = Form1.Tpredsel.Text
        Form1.ButtonEnd.Text = "Stop"
        System.Windows.Forms.Application.DoEvents()
        titer = Val(Form1.Titer.Text)
        tn_object = Val(Form1.Tn_object.Text)
        Debug.Print("nobject " & Str(tn_object))
        ' Turns the entered body count into the last body index, so 2 bodies give 1 and 3 give 2.
        ' The size-3 arrays allow at most three bodies.
        tn_object = tn_object - 1

        ' Teststring turns decimal commas into points before Val runs. Val stops at the first
        ' comma, so "1,5" would otherwise read as 1.
        Teststring(Form1.TMass1.Text, anstring)
        Form1.TMass1.Text = anstring
        m(0) = Val(Form1.TMass1.Text)
        Teststring(Form1.TMass2.Text, anstring)
        Form1.TMass2.Text = anstring
        m(1) = Val(Form1.TMass2.Text)
        Teststring(Form1.TMass3.Text, anstring)
        Form1.TMass3.Text = anstring
        m(2) = Val(Form1.TMass3.Text)
        Debug.Print(Str(m(0)) & Str(m(1)) & Str(m(2)))
        Form2.Visible = True
        Form3.Visible = True

        For idx As Integer = 0 To dim4

            x0(idx) = 0
            y0(idx) = 0
            x1(idx) = 0
            y1(idx) = 0
            x2(idx) = 0
            y2(idx) = 0

        Next idx

        Teststring(Form1.Tvxbase.Text, anstring)
        Form1.Tvxbase.Text = anstring
        Teststring(Form1.Tvybase.Text, anstring)
        Form1.Tvybase.Text = anstring
        vxbase = Val(Form1.Tvxbase.Text)
        vybase = Val(Form1.Tvybase.Text)

        ' methode 1 uses the taller 392x366 angle plot and shows its fit fields. Setting niter=-1
        ' means it can never equal ni, so the debug prints for the final step stay off.
        If methode = 1 Then
            qnormal = 0.6
            niter = -1
            Form3.Width = 411
            Form3.Height = 407
            ScaleWidth3 = 392
            ScaleHeight3 = 366
            Form3.PictureBox1.Width = ScaleWidth3
            Form3.PictureBox1.Height = ScaleHeight3
            Form3.Tcolor.Top = 320
            Form3.Lcolor.Top = 320
            Form3.Tpred.Top = 342
            Form3.Lpred.Top = 342
            Form3.Trev.Top = 342
            Form3.Lrev.Top = 342
            Form3.La.Top = 320
            Form3.Lb.Top = 320
            Form3.Ta.Top = 320
            Form3.Tb.Top = 320
            Form3.La.Left = 130
            Form3.Ta.Left = Form3.La.Left + Form3.La.Width + 20
            Form3.Lb.Left = Form3.Ta.Left + Form3.Ta.Width + 20
            Form3.Tb.Left = Form3.Lb.Left + Form3.Lb.Width + 20
            Form3.Lpred.Left = Form3.La.Left - 20
            Form3.Tpred.Left = Form3.Ta.Left
            Form3.Lrev.Left = Form3.Lb.Left
            Form3.Trev.Left = Form3.Tb.Left + 20
            Form3.Ta.Visible = True
            Form3.Tb.Visible = True
            Form3.Tpred.Visible = True
            Form3.Lpred.Visible = True
            Form3.La.Visible = True
            Form3.Lb.Visible = True
            Form3.Trev.Visible = True
            Form3.Lrev.Visible = True

        Else

            ' Otherwise the wide 792x206 strip for radius deviations is used and the fit fields
            ' are hidden.
            Form3.Width = 809
            Form3.Height = 248
            ScaleWidth3 = 792
            ScaleHeight3 = 206
            Form3.PictureBox1.Width = ScaleWidth3
            Form3.PictureBox1.Height = ScaleHeight3
            Form3.Tcolor.Top = 180
            Form3.Lcolor.Top = 180
            Form3.Tpred.Top = 342
            Form3.Lpred.Top = 342
            Form3.Ta.Top = 180
            Form3.Tb.Top = 180
            Form3.La.Top = 180
            Form3.Lb.Top = 180
            Form3.Ta.Visible = False
            Form3.Tb.Visible = False
            Form3.La.Visible = False
            Form3.Lb.Visible = False
            Form3.Tpred.Visible = False
            Form3.Lpred.Visible = False
            Form3.Trev.Visible = False
            Form3.Lrev.Visible = False

        End If
        Form1.ButtonCalc.Visible = False
        System.Windows.Forms.Application.DoEvents()
        BitmapClear(1, bmp1)
        Form1.ButtonCalc.Visible = True
        System.Windows.Forms.Application.DoEvents()

        width1 = 320
        height1 = 284
        width3 = ScaleWidth3
        height3 = ScaleHeight3

        ' methode 0 starts a circular orbit (qnormal=1) with separation 2·x1init. methode 1 starts
        ' at separation x1init with 0.6 of the circular speed, and phi0=5π/4 puts body 1 at π/4,
        ' so the separation vector first points at 45 degrees.
        If methode = 0 Then

            phi0 = pi
            rr = 2 * x1init
            qnormal = 1

        Else

            phi0 = pi + pi / 4
            phiOffset = pi / 4
            rr = x1init
            qnormal = 0.6

        End If

        Initial(m(0), m(1), rr, qnormal, phi0, x(0), y(0), vx(0), vy(0), x(1), y(1), vx(1), vy(1))
        ' scale is body 1's distance from the pair barycenter before the shift below, that is
        ' rr·m0/(m0+m1). The radius plot shows deviations from this value.
        scale = Math.Sqrt(x(1) * x(1) + y(1) * y(1))

        Debug.Print("vx(0) " & Str(vx(0)) & " vx(1) " & Str(vx(1)) & " r " & Str(rr) & " c " & Str(c) & " dt " & Str(dt) & " vxbase " & Str(vxbase) & " vybase " & Str(vybase))
        Debug.Print("m0 " & Str(m(0)) & " m1 " & Str(m(1)) & " m2 " & Str(m(2)) & " " & " Init x(0) " & Str(x1init) & " x(2) " & Str(x2init) & " Predsel " & Str(Tpredsel) & " methode " & Str(methode) & Str(200 * dtinit / dt) & Str(titer / ScaleWidth3))
        Debug.Print("m0 " & Str(m(0)) & " m1 " & Str(m(1)) & " m2 " & Str(m(2)) & " x(0) " & Str(x(0)) & " x(1) " & Str(x(1)) & " x(2) " & Str(x(2)) & " Predsel " & Str(Tpredsel) & " methode " & Str(methode) & Str(200 * dtinit / dt) & Str(titer / ScaleWidth3))
        ' x(2) wird berechnet obwohl m(2)=0

        Initial(m(0) + m(1), m(2), x2init, 1, 0, xc, yc, vxc, vyc, x(2), y(2), vx(2), vy(2))
        ' The call above treated bodies 0 and 1 as one mass m0+m1 at angle 0, with body 2 on the
        ' opposite side. The pair's barycenter offset and velocity (xc, yc, vxc, vyc) are now
        ' added to both members. With m2=0 the offset and velocity are zero, and body 2 circles at
        ' distance x2init.
        x(0) = x(0) + xc
        y(0) = y(0) + yc
        x(1) = x(1) + xc
        y(1) = y(1) + yc
        vx(0) = vx(0) + vxc
        vy(0) = vy(0) + vyc
        vx(1) = vx(1) + vxc
        vy(1) = vy(1) + vyc
        ' Adds the common drift velocity to every body. The drawing reference point later moves
        ' with the same drift.
        If methode < 2 Then
            vx(0) = vx(0) + vxbase
            vy(0) = vy(0) + vybase
            vx(1) = vx(1) + vxbase
            vy(1) = vy(1) + vybase
            vx(2) = vx(2) + vxbase
            vy(2) = vy(2) + vybase

        End If
        For idx As Integer = 0 To 2

            If profile = 1 Then Debug.Print(Str(idx) & " vx " & Str(vx(idx)) & Str(vy(idx)) & " mi " & Str(m(idx)))

        Next idx

        ' Fills each history with the starting position. Predict, when asked for times before the
        ' run began, then sees the body resting there rather than at the origin.
        For idx As Integer = 0 To dim4
            x0(idx) = x(0)
            y0(idx) = y(0)
            x1(idx) = x(1)
            y1(idx) = y(1)
            x2(idx) = x(2)
            y2(idx) = y(2)
        Next idx

        ' Seeding rr1 with x1init keeps the maximum test away from zeros. Its strict comparisons
        ' never fire on equal values.
        For idx As Integer = 0 To 4
            rr1(idx) = x1init
        Next idx

        ti1j0 = 0
        ti2j0 = 0
        t2 = 0
        sumN = 0
        sumX = 0
        sumXb = 0
        sumXX = 0
        atnSum = 0
        sumY = 0
        sumXY = 0
        phiOffset = 0

        Debug.Print("niter" & Str(titer))
        For ni = 0 To titer
            If stopcmd = 1 Then Exit For
            ' Each body's acceleration is summed from all others using only the positions of the
            ' previous step. No body moves until every acceleration is known.
            For i = 0 To tn_object

                ax(i) = 0
                ay(i) = 0
                For j = 0 To tn_object
                    If i <> j Then
                        dx = x(i) - x(j)
                        dy = y(i) - y(j)
                        rsq = dx * dx + dy * dy
                        rr = Math.Sqrt(rsq)
                        r3 = rsq * rr
                        If c > 0 Then
                            tmp = rr / c
                        Else
                            tmp = 0
                        End If

                        ' t0 is the delay in whole steps and t1 the remainder. t0 only feeds the
                        ' ti1j0/ti2j0 displays and debug output.
                        t0 = Int(tmp / dt)
                        t1 = tmp - t0 * dt
                        ' Default retarded position: step back along the current velocity for the
                        ' delay time, assuming straight-line motion.
                        xt(j) = x(j) - vx(j) * tmp
                        yt(j) = y(j) - vy(j) * tmp

                        xtold = xt(j)
                        ytold = yt(j)
                        ' With prediction selected, Predict replaces that estimate with one
                        ' interpolated from the body's actual recent history.
                        If Tpredsel = 1 Then ' Prediktion
                            Select Case j

                                Case 0
                                    Predict(j, x0, y0, tmp)

                                Case 1
                                    Predict(j, x1, y1, tmp)

                                Case 2
                                    Predict(j, x2, y2, tmp)

                            End Select

                        End If

                        If ni = niter And i = 0 And j = 2 Then
                            Debug.Print(Str(ni) & "i" & Str(i) & "j" & Str(j) & "t" & Str(Int(tmp * 100000) / 100000) & "t0" & Str(t0) & "t1" & Str(Int(t1 * 100000) / 100000) & " r " & Str(Int(rr * 100000) / 100000) & " x(j) " & Str(Int(x(j) * 100000) / 100000) & "y(j)" & Str(Int(y(j) * 10000) / 10000) & " xt " & Str(Int(xt(j) * 100000) / 100000) & "yt" & Str(Int(yt(j) * 10000) / 10000) & " vx(j) " & Str(Int(vx(j) * 10000) / 10000) & " vy(j) " & Str(Int(vy(j) * 10000) / 10000))

                            Tvalues = ""
                            For cnt As Integer = 0 To dim4

                                Tvalues += Str(Int(x1(cnt) * 1000000) / 1000000)

                            Next cnt

                            Debug.Print(Tvalues)

                            Tvalues = ""

                            For cnt As Integer = 0 To dim4

                                Tvalues += Str(Int(y1(cnt) * 1000000) / 1000000)

                            Next cnt

                            Debug.Print(Tvalues)

                            Debug.Print(Str(Tpredsel) & " xt " & Str(Int(xt(j) * 100000) / 100000) & " yt " & Str(Int(yt(j) * 10000) / 10000) & " xtold " & Str(Int(xtold * 100000) / 100000) & " ytold " & Str(Int(ytold * 10000) / 10000) & " t2 " & Str(Int(t2 * 10000) / 10000))

                        End If

                        ' ti1j0 records the step delay from body 0 to body 2, and ti2j0 the delay
                        ' from body 0 to body 1. Both are shown on Form1 at each refresh.
                        If i = 2 And j = 0 Then ti1j0 = t0
                        If i = 1 And j = 0 Then ti2j0 = t0

                        ' The force uses the source's retarded position, so dx points from where
                        ' body j was to where body i is now. coefA·dx then has magnitude
                        ' G·m(j)/r².
                        dx = x(i) - xt(j)
                        dy = y(i) - yt(j)
                        rsq = dx * dx + dy * dy
                        rr = Math.Sqrt(rsq)
                        r3 = rsq * rr
                        coefA = G * m(j) / r3
                        ax(i) = ax(i) + coefA * dx
                        ay(i) = ay(i) + coefA * dy
                    End If
                Next j
            Next i
            ' berechne die Geschwindigkeiten und die Positionen des i-ten Objekts
            For i = 0 To tn_object
                ' coefA·dx points from the source towards body i, so the subtraction makes the
                ' pull attractive. Position then advances with the already updated velocity
                ' (semi-implicit Euler). All accelerations were computed before any body moved, so
                ' body order does not matter.
                vx(i) = vx(i) - ax(i) * dt
                vy(i) = vy(i) - ay(i) * dt
                x(i) = x(i) + vx(i) * dt
                y(i) = y(i) + vy(i) * dt
            Next i
            ' Update für Prediction
            For j = 0 To tn_object

                ' Shifts from the oldest slot downward so that every value is copied before it is
                ' overwritten. Slot dim4 drops out and slot 0 is freed.
                For k As Integer = dim4 To 1 Step -1
                    If j = 0 Then
                        x0(k) = x0(k - 1)
                        y0(k) = y0(k - 1)
                    End If

                    If j = 1 Then
                        x1(k) = x1(k - 1)
                        y1(k) = y1(k - 1)
                    End If

                    If j = 2 Then
                        x2(k) = x2(k - 1)
                        y2(k) = y2(k - 1)
                    End If

                Next k

            Next j

            ' Slot 0 gets the position just computed, so afterwards xn(k) is exactly k steps old,
            ' which is the convention Predict relies on.
            x0(0) = x(0)
            y0(0) = y(0)
            x1(0) = x(1)
            y1(0) = y(1)
            x2(0) = x(2)
            y2(0) = y(2)

            ' Updates für die Bestimmung des Winkelverlaufs
            For k As Integer = 4 To 1 Step -1

                ' Same descending shift for the separation history, freeing rr1(0).
                rr1(k) = rr1(k - 1)

            Next k

            ' The separation is taken from the fresh history entries, so rr1 and the x/y histories
            ' stay aligned by index.
            dx = x1(0) - x0(0)
            dy = y1(0) - y0(0)
            rsq = dx * dx + dy * dy
            rr1(0) = Math.Sqrt(rsq)


            ' Bestimmung der Extrema für methode 1
            If methode = 1 Then

                ' A maximum is reported when the sample two steps back exceeds both of its
                ' neighbours.
                If rr1(1) < rr1(2) And rr1(2) > rr1(3) Then

                    orbs += 1
                    coefA = rr1(1)
                    diff1 = rr1(2) - coefA
                    diff2 = rr1(3) - coefA
                    ' Fits f(s)=coefA+coefB·s+parA·s² through rr1(1), rr1(2) and rr1(3) at s=0, 1,
                    ' 2, and center is its vertex. Example: 9, 10, 9.5 give diff1=1, diff2=0.5,
                    ' parA=-0.75, coefB=1.75, center≈1.167 and rmax≈10.021.
                    parA = (diff2 - 2 * diff1) / 2
                    coefB = diff1 - parA
                    center = -coefB / (2 * parA)
                    rmax = coefA + coefB * center + parA * center * center

                    prec = 1000000

                    For idx As Integer = 0 To 4
                        ' Direction of body 1 as seen from body 0, in degrees from 0 to 360, at
                        ' each of the last five steps.
                        atn1(idx) = Getatan(x1(idx) - x0(idx), y1(idx) - y0(idx)) * 180 / pi
                    Next idx

                    ' Interpolates the angle linearly at the fractional vertex position. For
                    ' example, center=1.167 gives atn1(2)+0.167·(atn1(3)-atn1(2)).
                    If center < 1 Then

                        atnMax = atn1(1) + center * (atn1(2) - atn1(1))

                    Else

                        atnMax = atn1(2) + (center - 1) * (atn1(3) - atn1(2))

                    End If

                    ' The first maximum seeds the regression with the point (0, atnMax). Each
                    ' later maximum adds the point (orbs-1, atnMax).
                    If orbs = 1 Then
                        tmp = 0
                        atnFirst = atnMax
                        atnSum = atnMax
                        sumN = 1
                        sumX = 0
                        sumXb = 0
                        sumXX = 0
                        sumY = atnMax
                        sumXY = 0
                        coefA = atnMax
                        coefB = 0

                    Else

                        ' berechne die Anstiege der tangensfunktion
                        atnSum = atnSum + atnMax
                        tmp = orbs - 1
                        sumN = sumN + 1
                        sumX = sumX + tmp
                        sumXb = sumXb + tmp
                        sumXX = sumXX + tmp * tmp
                        sumY = sumY + atnMax
                        sumXY = sumXY + atnMax * tmp
                    End If

                    ' Least-squares line through all maxima found so far. coefB is the angle
                    ' advance per orbit in degrees and coefA is the intercept. At least two points
                    ' are needed, because with one point the denominator is 0. Example: 45.00 and
                    ' 45.02 at x=0 and 1 give coefB=0.02, coefA=45.00 and pred=45.02.
                    If tmp > 0 Then
                        coefB = (sumY * sumX - sumXY * sumN) / (sumXb * sumX - sumXX * sumN)
                        coefA = (sumY - coefB * sumXb) / sumN
                    End If

                    pred = coefA + coefB * tmp

                    ' Prints every tenth maximum, starting with the first, where tmp is 0.
                    If tmp Mod 10 = 0 Then
                        Debug.Print(Str(tmp) & Str(orbs) & "atn1(1)" & Str(Int(atn1(1) * prec) / prec) & Str(Int(atn1(2) * prec) / prec) & Str(Int(atn1(3) * prec) / prec) & " atn max " & Str(Int(atnMax * prec) / prec) & Str(Int(atnSum * prec / orbs) / prec) & " a " & Str(Int(coefA * prec) / prec) & " b " & Str(Int(coefB * prec) / prec) & " pred " & Str(Int(pred * prec) / prec))

                    End If

                    angleRef = phiOffset * 180 / pi
                    ' A reference of 45 degrees, the starting direction of the separation vector
                    ' in methode 1.
                    angleRef = pi / 4 * 180 / pi

                    ' Each orbit takes two pixel columns. One degree of deviation from 45 spans
                    ' 3000 pixels, so 45.01 degrees lands 30 pixels above the middle. Points
                    ' outside the bitmap are skipped.
                    px = 2 * tmp + 1
                    py = height3 / 2 - (atnMax - angleRef) * 3000
                    If px < ScaleWidth3 And py < ScaleHeight3 And py > 0 Then bmp3.SetPixel(px, py, QBcolor(black))
                    px = 2 * tmp + 2
                    py = height3 / 2 - (atnMax - angleRef) * 3000
                    If px < ScaleWidth3 And py < ScaleHeight3 And py > 0 Then bmp3.SetPixel(px, py, QBcolor(black))
                    px = 2 * tmp + 1
                    py = height3 / 2 - (pred - angleRef) * 3000
                    If px < ScaleWidth3 And py < ScaleHeight3 And py > 0 Then bmp3.SetPixel(px, py, QBcolor(color3))
                    px = 2 * tmp + 2
                    py = height3 / 2 - (pred - angleRef) * 3000
                    If px < ScaleWidth3 And py < ScaleHeight3 And py > 0 Then bmp3.SetPixel(px, py, QBcolor(color3))

                    prec = 1000000
                    ' Shows the predicted angle, the fit coefficients and the orbit count, cut to
                    ' six decimals.
                    Form3.Tpred.Text = Int(pred * prec) / prec
                    Form3.Ta.Text = Int(coefA * prec) / prec
                    Form3.Tb.Text = Int(coefB * prec) / prec

                    Form3.Trev.Text = orbs

                End If

            End If

            If ni = niter And profile = 1 Then
                Tvalues = ""
                For cnt As Integer = 0 To 10

                    Tvalues = Tvalues + Str(cnt) + Str(Int(x0(cnt) * 100000) / 100000)

                Next cnt

                Debug.Print(Tvalues)

                Tvalues = ""

                For cnt As Integer = 0 To 10

                    Tvalues = Tvalues + Str(cnt) + Str(Int(y0(cnt) * 100000) / 100000)

                Next cnt

                Debug.Print(Tvalues)

                Tvalues = ""

                For cnt As Integer = 0 To 10

                    Tvalues = Tvalues + Str(cnt) + Str(Int(x2(cnt) * 100000) / 100000)

                Next cnt

                Debug.Print(Tvalues)

            End If

            If ni Mod 10000 = 0 Then

                If profile = 1 Then Debug.Print(Str(ni) & Str(x(0)) & Str(y(0)) & Str(x(1)) & Str(y(1)) & Str(x(2)) & Str(y(2)))

            End If

            If ni < 1 Then
                If profile = 1 Then Debug.Print(Str(ni) + "ax" + Str(ax(0)) + Str(ay(0)) + "ax" + Str(ax(1)) + Str(ay(1)) + Str(ax(2)) + Str(ay(2)))
            End If

            ' Positions are drawn and the forms refreshed every 100 steps.
            nrefresh = 100 ' Refreshinterval der Zeichnung

            If ni Mod nrefresh = 0 Then

                ' The reference point moves from the initial pair barycenter with the drift
                ' velocity, so the plot follows the system instead of letting it slide out of
                ' view.
                x11 = xc + ni * dt * vxbase
                y11 = yc + ni * dt * vybase

                For i = 0 To tn_object

                    Select Case i

                        Case 0
                            color1 = Color.Black
                        Case 1
                            color1 = Color.Green
                        Case 2
                            color1 = Color.Brown

                    End Select

                    If methode = 0 Then
                        dx = x(i) - x11
                        dy = y(i) - y11
                        ' zoom=3 maps world units to pixels around the bitmap centre. SetPixel is
                        ' not bounds-checked here and throws once a body is more than about 53
                        ' units across or 47 units up or down from the reference point.
                        px = width1 / 2 + dx * zoom
                        py = height1 / 2 - dy * zoom

                        bmp1.SetPixel(px, py, QBcolor(i * 2))

                    Else

                        dx = x(i) - x11
                        dy = y(i) - y11
                        px = width1 / 2 + dx * zoom
                        py = height1 / 2 - dy * zoom
                        bmp1.SetPixel(px, py, QBcolor(i * 2))

                    End If

                Next i

                Form1.Tti1j0.Text = ti1j0
                Form1.Tti2j0.Text = ti2j0

                Form1.Tactive.Text = ni
                ' DoEvents lets the forms repaint and button clicks run, which is the only point
                ' where stopcmd can change.
                System.Windows.Forms.Application.DoEvents()

            End If

            ' The bitmaps are reassigned to the picture boxes every 1000 steps so that the drawn
            ' points become visible.
            If ni Mod 1000 = 0 Then Form2.PictureBox1.Image = bmp1

            If ni Mod 1000 = 0 Then

                If methode = 0 Then
                    Form3.PictureBox1.Image = bmp2
                Else
                    Form3.PictureBox1.Image = bmp3
                End If

            End If

            If methode = 0 Then

                ' Samples the radius plot about ScaleWidth3 times over the run. titer must be at
                ' least 792 or Int gives 0 and Mod 0 throws. titer=79200 gives one sample every
                ' 100 steps.
                If ni Mod Int(titer / ScaleWidth3) = 0 Then

                    x11 = xc + ni * dt * vxbase
                    y11 = yc + ni * dt * vybase

                    ' Distances are measured from the midpoint of bodies 0 and 1.
                    x11 = (x(0) + x(1)) / 2
                    y11 = (y(0) + y(1)) / 2

                    If tn_object = 1 Then

                        dx = x(1) - x11
                        dy = y(1) - y11
                        rsq = dx * dx + dy * dy
                        rr = Math.Sqrt(rsq)
                        ' Maps the step number linearly onto the 792 columns.
                        xpos = ni * ScaleWidth3 / titer
                        px = xpos + 1
                        ' A deviation of 0.01 units from the starting radius scale is one pixel. A
                        ' larger radius plots above the centre line.
                        py = height3 / 2 - (rr - scale) * 100
                        If px < ScaleWidth3 And py < ScaleHeight3 And py > 0 Then bmp2.SetPixel(px, py, QBcolor(color3))

                    Else

                        dx = x(2) - x11
                        dy = y(2) - y11
                        rsq = dx * dx + dy * dy
                        rr = Math.Sqrt(rsq)
                        xpos = ni * ScaleWidth3 / titer
                        px = xpos + 1
                        ' Body 2's distance is compared with x2init and plotted with the opposite
                        ' sign, so a larger radius appears below the line.
                        py = height3 / 2 + (rr - x2init) * 100
                        If px < ScaleWidth3 And py < ScaleHeight3 And py > 0 Then bmp2.SetPixel(px, py, QBcolor(color3))

                        dx = x(1) - x11
                        dy = y(1) - y11
                        rsq = dx * dx + dy * dy
                        rr = Math.Sqrt(rsq)
                        px = xpos + 1
                        py = height3 / 2 - (rr - scale) * 100
                        If px < ScaleWidth3 And py < ScaleHeight3 And py > 0 Then bmp2.SetPixel(px, py, QBcolor(color3))
                    End If

                End If

            End If

        Next ni
        ' Shows the End button once the loop finishes or is stopped.
        Form1.ButtonEnd.Visible = True
        Form1.ButtonEnd.Text = "End"

    End Sub


    ''' <summary>
    ''' Finds where body j was t time units ago from its history xn/yn and writes that position into
    ''' xt(j), yt(j). k is the number of whole steps back and t1 the remainder, and the result lies
    ''' on the segment toward the one step older xn(k+1). Example: dt=0.01 and t=0.035 give k=3 and
    ''' t1=0.005, halfway between xn(3) and xn(4).
    ''' </summary>
    Sub Predict(ByVal j As Integer, ByVal xn As Double(), ByVal yn As Double(), ByVal t As Double)
        ' Modulvariablen: dim4 = 20 Zellenanzahl an prädiziertem Kraftwert für
        ' Bahnverlaufsextrapolation, xt(2), yt(2), dt


        Dim k, t1, h11, h12 As Object ' lokale Variablen die nicht
        ' gesichert ab geblähter Stack bei Aufruf


        k = Int(t / dt)
        t1 = t - k * dt
        ' k<dim4 keeps k+1 inside the buffer. Older times extend the last segment past xn(dim4) by
        ' t-dim4·dt.
        If k < dim4 Then

            h11 = (xn(k + 1) - xn(k)) / dt
            xt(j) = xn(k) + h11 * t1
            h12 = (yn(k + 1) - yn(k)) / dt
            yt(j) = yn(k) + h12 * t1
        Else

            h11 = (xn(dim4) - xn(dim4 - 1)) / dt
            xt(j) = xn(dim4) + h11 * (t - dim4 * dt)
            h12 = (yn(dim4) - yn(dim4 - 1)) / dt
            yt(j) = yn(dim4) + h12 * (t - dim4 * dt)

        End If
    End Sub

    ''' <summary>
    ''' Returns the direction of (x, y) in radians within 0 to 2π. It takes the arctangent of the
    ''' smaller coordinate over the larger, keeping the argument within ±1, and adds π or 2π by
    ''' quadrant. Example: (0,-1) gives π/2-0+π=3π/2, and (1,-0.5) gives -0.464+2π≈5.82.
    ''' </summary>
    Function Getatan(ByVal x As Object, ByVal y As Object) As Object
        If y = 0 Then
            Getatan = 0
        Else
            If Math.Abs(x) > Math.Abs(y) Then
                Getatan = Math.Atan(y / x)
                If x < 0 Then Getatan = Getatan + pi
                If x > 0 And y < 0 Then Getatan = 2 * pi + Getatan

            Else
                Getatan = pi / 2 - Math.Atan(x / y)
                If y < 0 Then Getatan = Getatan + pi
            End If

        End If

    End Function

    Sub Test_Getatan()
        Dim angle, result, cos1, sin1 As Object
        For z As Integer = 0 To 360 Step 10
            angle = z * pi / 180
            cos1 = Math.Cos(angle)
            sin1 = Math.Sin(angle)
            ' At z=180, the sine is about 1.2e-16 rather than 0, so the |x|>|y| branch runs and
            ' adds π to a near-zero arctangent, giving about π.
            result = Getatan(cos1, sin1)
        Next z

    End Sub

    ''' <summary>
    ''' Copies n1 into n2 with every comma replaced by a point. Mid used as a statement edits n2 in
    ''' place, and because n2 is ByRef the caller's string receives the result.
    ''' </summary>
    Sub Teststring(ByVal n1 As String, ByRef n2 As String)
        n2 = n1
        For i As Integer = 1 To Len(n2)
            If Mid(n2, i, 1) = "," Then Mid(n2, i, 1) = "."
        Next i
    End Sub

    ''' <summary>
    ''' Places two masses on opposite sides of their barycenter at the origin, m0 at angle phi0 and
    ''' m1 at phi0+π, and gives each a velocity perpendicular to that line. ecc scales the circular
    ''' speed: 1 gives a circular orbit, and a smaller factor starts the bodies at the far point of
    ''' an ellipse.
    ''' </summary>
    Sub Initial(ByVal m0 As Object, ByVal m1 As Object, ByVal r As Object, ByVal ecc As Object, ByVal phi0 As Object, ByRef x0 As Object, ByRef y0 As Object, ByRef vx0 As Object, ByRef vy0 As Object, ByRef x1 As Object, ByRef y1 As Object, ByRef vx1 As Object, ByRef vy1 As Object)
        ' statt des Starts bei Apsiden wird auf den mittelsingulären Anomaliewinkel phi0 konvertiert.
        ' Die Einzelkommentare von Electrostat stehen al Y..: links
        ' Y11100: Initialwerte
        ' Y116:
        ' Umrechnung der relativen Größe der Massen zu ihrem gemeinsamen Schwerpunkt. dazu werden
        ' die unterschiedlichen Apsidenwerte r1 und r2 bestimmt

        Dim rr2, rr1, rr22, rr11 As Object 'lokale Variablen keine Statik
        Dim r2, r1 As Object
        Dim lastphi As Object
        lastphi = phi0 + pi
        ' r1 and r2 split the separation r in inverse proportion to the masses, so that m0·r1 =
        ' m1·r2.
        r1 = r * m1 / (m0 + m1)
        r2 = r * m0 / (m0 + m1)
        ' Y121:
        ' Die Geschwindigkeiten sind bei r1=0 bzw. r2=0 maximal; die Kraft an den Orten r1 und r2
        ' wird auf die Einheitsmasse berechnet, in der kartesischen Geschwindigkeit wird die Hälfte des
        ' Winkelzuwachsvektors delta phi berücksichtigt

        rr11 = (G * m1 * r1) / (r * r)
        ' rr11 sets v²/r1 equal to the pull G·m1/r², which gives body 0's circular speed. Example:
        ' m0=m1=1, r=2 and G=1 give r1=1 and speed 0.5, or 0.3 with ecc=0.6.
        rr1 = Math.Sqrt(rr11)

        rr22 = (G * m0 * r2) / (r * r)
        rr2 = Math.Sqrt(rr22)


        x0 = r1 * Math.Cos(phi0)
        y0 = r1 * Math.Sin(phi0)
        x1 = r2 * Math.Cos(lastphi)
        y1 = r2 * Math.Sin(lastphi)

        ' Adding π/2 makes each velocity perpendicular to its position, so both bodies circle
        ' counter-clockwise. Their momenta m0·v0 and m1·v1 are equal and opposite, so the
        ' barycenter stays at rest.
        vx0 = rr1 * Math.Cos(phi0 + pi / 2) * ecc
        vy0 = rr1 * Math.Sin(phi0 + pi / 2) * ecc
        vx1 = rr2 * Math.Cos(lastphi + pi / 2) * ecc
        vy1 = rr2 * Math.Sin(lastphi + pi / 2) * ecc

    End Sub

    ''' <summary>
    ''' Paints every pixel of the bitmap with id i (1 to 3) WhiteSmoke and shows it, id 1 on Form2
    ''' and ids 2 and 3 on Form3. j and k are the last pixel indices, one less than each size. Any
    ''' other id leaves both at 0, so only pixel (0,0) is painted and nothing is shown.
    ''' </summary>
    Sub BitmapClear(ByVal i As Object, ByVal bmp As Object)

        Dim j As Integer : Dim k As Integer
        Dim colors1 As Color

        Select Case i

            Case 1

                j = 319 ' fill initial bmp with grays
                k = 283

            Case 2

                j = 791 ' fill bmp2 with grays
                k = 205

            Case 3
                j = 391
                k = 365

        End Select

        colors1 = Color.WhiteSmoke

        For ix As Integer = 0 To j
            For iy As Integer = 0 To k

                bmp.setpixel(ix, iy, colors1)

            Next iy
        Next ix

        Select Case i

            Case 1
                Form2.PictureBox1.Image = bmp

            Case 2
                Form3.PictureBox1.Image = bmp

            Case 3
                Form3.PictureBox1.Image = bmp

        End Select

    End Sub ' Y791:BitmapClear

End Module
