<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Ln_object = New System.Windows.Forms.Label()
        Me.Tn_object = New System.Windows.Forms.TextBox()
        Me.Liter = New System.Windows.Forms.Label()
        Me.Titer = New System.Windows.Forms.TextBox()
        Me.LMass1 = New System.Windows.Forms.Label()
        Me.TMass1 = New System.Windows.Forms.TextBox()
        Me.LMass2 = New System.Windows.Forms.Label()
        Me.TMass2 = New System.Windows.Forms.TextBox()
        Me.LMass3 = New System.Windows.Forms.Label()
        Me.TMass3 = New System.Windows.Forms.TextBox()
        Me.Lvxbase = New System.Windows.Forms.Label()
        Me.Tvxbase = New System.Windows.Forms.TextBox()
        Me.Lvybase = New System.Windows.Forms.Label()
        Me.Tvybase = New System.Windows.Forms.TextBox()
        Me.Lpredsel = New System.Windows.Forms.Label()
        Me.Tpredsel = New System.Windows.Forms.TextBox()
        Me.Lc = New System.Windows.Forms.Label()
        Me.Tc = New System.Windows.Forms.TextBox()
        Me.Ldt = New System.Windows.Forms.Label()
        Me.Tdt = New System.Windows.Forms.TextBox()
        Me.Lx1init = New System.Windows.Forms.Label()
        Me.Tx1init = New System.Windows.Forms.TextBox()
        Me.Lx2init = New System.Windows.Forms.Label()
        Me.Tx2init = New System.Windows.Forms.TextBox()
        Me.Lmethode = New System.Windows.Forms.Label()
        Me.Tmethode = New System.Windows.Forms.TextBox()
        Me.Lactive = New System.Windows.Forms.Label()
        Me.Tactive = New System.Windows.Forms.TextBox()
        Me.Lti1j0 = New System.Windows.Forms.Label()
        Me.Tti1j0 = New System.Windows.Forms.TextBox()
        Me.Lti2j0 = New System.Windows.Forms.Label()
        Me.Tti2j0 = New System.Windows.Forms.TextBox()
        Me.ButtonCalc = New System.Windows.Forms.Button()
        Me.ButtonEnd = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Ln_object
        '
        Me.Ln_object.AutoSize = True
        Me.Ln_object.Location = New System.Drawing.Point(12, 15)
        Me.Ln_object.Name = "Ln_object"
        Me.Ln_object.Size = New System.Drawing.Size(45, 13)
        Me.Ln_object.TabIndex = 0
        Me.Ln_object.Text = "objects"
        '
        'Tn_object
        '
        Me.Tn_object.Location = New System.Drawing.Point(80, 12)
        Me.Tn_object.Name = "Tn_object"
        Me.Tn_object.Size = New System.Drawing.Size(70, 20)
        Me.Tn_object.TabIndex = 1
        Me.Tn_object.Text = "2"
        '
        'Liter
        '
        Me.Liter.AutoSize = True
        Me.Liter.Location = New System.Drawing.Point(12, 41)
        Me.Liter.Name = "Liter"
        Me.Liter.Size = New System.Drawing.Size(63, 13)
        Me.Liter.TabIndex = 2
        Me.Liter.Text = "iterations"
        '
        'Titer
        '
        Me.Titer.Location = New System.Drawing.Point(80, 38)
        Me.Titer.Name = "Titer"
        Me.Titer.Size = New System.Drawing.Size(70, 20)
        Me.Titer.TabIndex = 3
        Me.Titer.Text = "79200"
        '
        'LMass1
        '
        Me.LMass1.AutoSize = True
        Me.LMass1.Location = New System.Drawing.Point(12, 67)
        Me.LMass1.Name = "LMass1"
        Me.LMass1.Size = New System.Drawing.Size(39, 13)
        Me.LMass1.TabIndex = 4
        Me.LMass1.Text = "mass 1"
        '
        'TMass1
        '
        Me.TMass1.Location = New System.Drawing.Point(80, 64)
        Me.TMass1.Name = "TMass1"
        Me.TMass1.Size = New System.Drawing.Size(70, 20)
        Me.TMass1.TabIndex = 5
        Me.TMass1.Text = "1"
        '
        'LMass2
        '
        Me.LMass2.AutoSize = True
        Me.LMass2.Location = New System.Drawing.Point(12, 93)
        Me.LMass2.Name = "LMass2"
        Me.LMass2.Size = New System.Drawing.Size(39, 13)
        Me.LMass2.TabIndex = 6
        Me.LMass2.Text = "mass 2"
        '
        'TMass2
        '
        Me.TMass2.Location = New System.Drawing.Point(80, 90)
        Me.TMass2.Name = "TMass2"
        Me.TMass2.Size = New System.Drawing.Size(70, 20)
        Me.TMass2.TabIndex = 7
        Me.TMass2.Text = "1"
        '
        'LMass3
        '
        Me.LMass3.AutoSize = True
        Me.LMass3.Location = New System.Drawing.Point(12, 119)
        Me.LMass3.Name = "LMass3"
        Me.LMass3.Size = New System.Drawing.Size(39, 13)
        Me.LMass3.TabIndex = 8
        Me.LMass3.Text = "mass 3"
        '
        'TMass3
        '
        Me.TMass3.Location = New System.Drawing.Point(80, 116)
        Me.TMass3.Name = "TMass3"
        Me.TMass3.Size = New System.Drawing.Size(70, 20)
        Me.TMass3.TabIndex = 9
        Me.TMass3.Text = "0"
        '
        'Lvxbase
        '
        Me.Lvxbase.AutoSize = True
        Me.Lvxbase.Location = New System.Drawing.Point(12, 145)
        Me.Lvxbase.Name = "Lvxbase"
        Me.Lvxbase.Size = New System.Drawing.Size(45, 13)
        Me.Lvxbase.TabIndex = 10
        Me.Lvxbase.Text = "vx base"
        '
        'Tvxbase
        '
        Me.Tvxbase.Location = New System.Drawing.Point(80, 142)
        Me.Tvxbase.Name = "Tvxbase"
        Me.Tvxbase.Size = New System.Drawing.Size(70, 20)
        Me.Tvxbase.TabIndex = 11
        Me.Tvxbase.Text = "0"
        '
        'Lvybase
        '
        Me.Lvybase.AutoSize = True
        Me.Lvybase.Location = New System.Drawing.Point(12, 171)
        Me.Lvybase.Name = "Lvybase"
        Me.Lvybase.Size = New System.Drawing.Size(45, 13)
        Me.Lvybase.TabIndex = 12
        Me.Lvybase.Text = "vy base"
        '
        'Tvybase
        '
        Me.Tvybase.Location = New System.Drawing.Point(80, 168)
        Me.Tvybase.Name = "Tvybase"
        Me.Tvybase.Size = New System.Drawing.Size(70, 20)
        Me.Tvybase.TabIndex = 13
        Me.Tvybase.Text = "0"
        '
        'Lpredsel
        '
        Me.Lpredsel.AutoSize = True
        Me.Lpredsel.Location = New System.Drawing.Point(12, 197)
        Me.Lpredsel.Name = "Lpredsel"
        Me.Lpredsel.Size = New System.Drawing.Size(63, 13)
        Me.Lpredsel.TabIndex = 14
        Me.Lpredsel.Text = "prediction"
        '
        'Tpredsel
        '
        Me.Tpredsel.Location = New System.Drawing.Point(80, 194)
        Me.Tpredsel.Name = "Tpredsel"
        Me.Tpredsel.Size = New System.Drawing.Size(70, 20)
        Me.Tpredsel.TabIndex = 15
        Me.Tpredsel.Text = "0"
        '
        'Lc
        '
        Me.Lc.AutoSize = True
        Me.Lc.Location = New System.Drawing.Point(172, 15)
        Me.Lc.Name = "Lc"
        Me.Lc.Size = New System.Drawing.Size(9, 13)
        Me.Lc.TabIndex = 16
        Me.Lc.Text = "c"
        '
        'Tc
        '
        Me.Tc.Location = New System.Drawing.Point(240, 12)
        Me.Tc.Name = "Tc"
        Me.Tc.Size = New System.Drawing.Size(70, 20)
        Me.Tc.TabIndex = 17
        Me.Tc.Text = "1000"
        '
        'Ldt
        '
        Me.Ldt.AutoSize = True
        Me.Ldt.Location = New System.Drawing.Point(172, 41)
        Me.Ldt.Name = "Ldt"
        Me.Ldt.Size = New System.Drawing.Size(15, 13)
        Me.Ldt.TabIndex = 18
        Me.Ldt.Text = "dt"
        '
        'Tdt
        '
        Me.Tdt.Location = New System.Drawing.Point(240, 38)
        Me.Tdt.Name = "Tdt"
        Me.Tdt.Size = New System.Drawing.Size(70, 20)
        Me.Tdt.TabIndex = 19
        Me.Tdt.Text = "0.05"
        '
        'Lx1init
        '
        Me.Lx1init.AutoSize = True
        Me.Lx1init.Location = New System.Drawing.Point(172, 67)
        Me.Lx1init.Name = "Lx1init"
        Me.Lx1init.Size = New System.Drawing.Size(45, 13)
        Me.Lx1init.TabIndex = 20
        Me.Lx1init.Text = "x1 init"
        '
        'Tx1init
        '
        Me.Tx1init.Location = New System.Drawing.Point(240, 64)
        Me.Tx1init.Name = "Tx1init"
        Me.Tx1init.Size = New System.Drawing.Size(70, 20)
        Me.Tx1init.TabIndex = 21
        Me.Tx1init.Text = "10"
        '
        'Lx2init
        '
        Me.Lx2init.AutoSize = True
        Me.Lx2init.Location = New System.Drawing.Point(172, 93)
        Me.Lx2init.Name = "Lx2init"
        Me.Lx2init.Size = New System.Drawing.Size(45, 13)
        Me.Lx2init.TabIndex = 22
        Me.Lx2init.Text = "x2 init"
        '
        'Tx2init
        '
        Me.Tx2init.Location = New System.Drawing.Point(240, 90)
        Me.Tx2init.Name = "Tx2init"
        Me.Tx2init.Size = New System.Drawing.Size(70, 20)
        Me.Tx2init.TabIndex = 23
        Me.Tx2init.Text = "30"
        '
        'Lmethode
        '
        Me.Lmethode.AutoSize = True
        Me.Lmethode.Location = New System.Drawing.Point(172, 119)
        Me.Lmethode.Name = "Lmethode"
        Me.Lmethode.Size = New System.Drawing.Size(45, 13)
        Me.Lmethode.TabIndex = 24
        Me.Lmethode.Text = "methode"
        '
        'Tmethode
        '
        Me.Tmethode.Location = New System.Drawing.Point(240, 116)
        Me.Tmethode.Name = "Tmethode"
        Me.Tmethode.Size = New System.Drawing.Size(70, 20)
        Me.Tmethode.TabIndex = 25
        Me.Tmethode.Text = "0"
        '
        'Lactive
        '
        Me.Lactive.AutoSize = True
        Me.Lactive.Location = New System.Drawing.Point(172, 145)
        Me.Lactive.Name = "Lactive"
        Me.Lactive.Size = New System.Drawing.Size(39, 13)
        Me.Lactive.TabIndex = 26
        Me.Lactive.Text = "active"
        '
        'Tactive
        '
        Me.Tactive.Location = New System.Drawing.Point(240, 142)
        Me.Tactive.Name = "Tactive"
        Me.Tactive.Size = New System.Drawing.Size(70, 20)
        Me.Tactive.TabIndex = 27
        '
        'Lti1j0
        '
        Me.Lti1j0.AutoSize = True
        Me.Lti1j0.Location = New System.Drawing.Point(172, 171)
        Me.Lti1j0.Name = "Lti1j0"
        Me.Lti1j0.Size = New System.Drawing.Size(33, 13)
        Me.Lti1j0.TabIndex = 28
        Me.Lti1j0.Text = "ti1j0"
        '
        'Tti1j0
        '
        Me.Tti1j0.Location = New System.Drawing.Point(240, 168)
        Me.Tti1j0.Name = "Tti1j0"
        Me.Tti1j0.Size = New System.Drawing.Size(70, 20)
        Me.Tti1j0.TabIndex = 29
        '
        'Lti2j0
        '
        Me.Lti2j0.AutoSize = True
        Me.Lti2j0.Location = New System.Drawing.Point(172, 197)
        Me.Lti2j0.Name = "Lti2j0"
        Me.Lti2j0.Size = New System.Drawing.Size(33, 13)
        Me.Lti2j0.TabIndex = 30
        Me.Lti2j0.Text = "ti2j0"
        '
        'Tti2j0
        '
        Me.Tti2j0.Location = New System.Drawing.Point(240, 194)
        Me.Tti2j0.Name = "Tti2j0"
        Me.Tti2j0.Size = New System.Drawing.Size(70, 20)
        Me.Tti2j0.TabIndex = 31
        '
        'ButtonCalc
        '
        Me.ButtonCalc.Location = New System.Drawing.Point(12, 224)
        Me.ButtonCalc.Name = "ButtonCalc"
        Me.ButtonCalc.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCalc.TabIndex = 32
        Me.ButtonCalc.Text = "Calc"
        Me.ButtonCalc.UseVisualStyleBackColor = True
        '
        'ButtonEnd
        '
        Me.ButtonEnd.Location = New System.Drawing.Point(172, 224)
        Me.ButtonEnd.Name = "ButtonEnd"
        Me.ButtonEnd.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEnd.TabIndex = 33
        Me.ButtonEnd.Text = "End"
        Me.ButtonEnd.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 259)
        Me.Controls.Add(Me.ButtonEnd)
        Me.Controls.Add(Me.ButtonCalc)
        Me.Controls.Add(Me.Tti2j0)
        Me.Controls.Add(Me.Lti2j0)
        Me.Controls.Add(Me.Tti1j0)
        Me.Controls.Add(Me.Lti1j0)
        Me.Controls.Add(Me.Tactive)
        Me.Controls.Add(Me.Lactive)
        Me.Controls.Add(Me.Tmethode)
        Me.Controls.Add(Me.Lmethode)
        Me.Controls.Add(Me.Tx2init)
        Me.Controls.Add(Me.Lx2init)
        Me.Controls.Add(Me.Tx1init)
        Me.Controls.Add(Me.Lx1init)
        Me.Controls.Add(Me.Tdt)
        Me.Controls.Add(Me.Ldt)
        Me.Controls.Add(Me.Tc)
        Me.Controls.Add(Me.Lc)
        Me.Controls.Add(Me.Tpredsel)
        Me.Controls.Add(Me.Lpredsel)
        Me.Controls.Add(Me.Tvybase)
        Me.Controls.Add(Me.Lvybase)
        Me.Controls.Add(Me.Tvxbase)
        Me.Controls.Add(Me.Lvxbase)
        Me.Controls.Add(Me.TMass3)
        Me.Controls.Add(Me.LMass3)
        Me.Controls.Add(Me.TMass2)
        Me.Controls.Add(Me.LMass2)
        Me.Controls.Add(Me.TMass1)
        Me.Controls.Add(Me.LMass1)
        Me.Controls.Add(Me.Titer)
        Me.Controls.Add(Me.Liter)
        Me.Controls.Add(Me.Tn_object)
        Me.Controls.Add(Me.Ln_object)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Retarded Gravitation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Ln_object As System.Windows.Forms.Label
    Friend WithEvents Tn_object As System.Windows.Forms.TextBox
    Friend WithEvents Liter As System.Windows.Forms.Label
    Friend WithEvents Titer As System.Windows.Forms.TextBox
    Friend WithEvents LMass1 As System.Windows.Forms.Label
    Friend WithEvents TMass1 As System.Windows.Forms.TextBox
    Friend WithEvents LMass2 As System.Windows.Forms.Label
    Friend WithEvents TMass2 As System.Windows.Forms.TextBox
    Friend WithEvents LMass3 As System.Windows.Forms.Label
    Friend WithEvents TMass3 As System.Windows.Forms.TextBox
    Friend WithEvents Lvxbase As System.Windows.Forms.Label
    Friend WithEvents Tvxbase As System.Windows.Forms.TextBox
    Friend WithEvents Lvybase As System.Windows.Forms.Label
    Friend WithEvents Tvybase As System.Windows.Forms.TextBox
    Friend WithEvents Lpredsel As System.Windows.Forms.Label
    Friend WithEvents Tpredsel As System.Windows.Forms.TextBox
    Friend WithEvents Lc As System.Windows.Forms.Label
    Friend WithEvents Tc As System.Windows.Forms.TextBox
    Friend WithEvents Ldt As System.Windows.Forms.Label
    Friend WithEvents Tdt As System.Windows.Forms.TextBox
    Friend WithEvents Lx1init As System.Windows.Forms.Label
    Friend WithEvents Tx1init As System.Windows.Forms.TextBox
    Friend WithEvents Lx2init As System.Windows.Forms.Label
    Friend WithEvents Tx2init As System.Windows.Forms.TextBox
    Friend WithEvents Lmethode As System.Windows.Forms.Label
    Friend WithEvents Tmethode As System.Windows.Forms.TextBox
    Friend WithEvents Lactive As System.Windows.Forms.Label
    Friend WithEvents Tactive As System.Windows.Forms.TextBox
    Friend WithEvents Lti1j0 As System.Windows.Forms.Label
    Friend WithEvents Tti1j0 As System.Windows.Forms.TextBox
    Friend WithEvents Lti2j0 As System.Windows.Forms.Label
    Friend WithEvents Tti2j0 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCalc As System.Windows.Forms.Button
    Friend WithEvents ButtonEnd As System.Windows.Forms.Button
End Class
