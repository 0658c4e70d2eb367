<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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
        Me.Lcolor = New System.Windows.Forms.Label()
        Me.Tcolor = New System.Windows.Forms.TextBox()
        Me.Ta = New System.Windows.Forms.TextBox()
        Me.La = New System.Windows.Forms.Label()
        Me.Tpred = New System.Windows.Forms.TextBox()
        Me.Lpred = New System.Windows.Forms.Label()
        Me.Tb = New System.Windows.Forms.TextBox()
        Me.Lb = New System.Windows.Forms.Label()
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Trev = New System.Windows.Forms.TextBox()
        Me.Lrev = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lcolor
        '
        Me.Lcolor.AutoSize = True
        Me.Lcolor.Location = New System.Drawing.Point(16, 80)
        Me.Lcolor.Name = "Lcolor"
        Me.Lcolor.Size = New System.Drawing.Size(30, 13)
        Me.Lcolor.TabIndex = 1
        Me.Lcolor.Text = "color"
        '
        'Tcolor
        '
        Me.Tcolor.Location = New System.Drawing.Point(52, 77)
        Me.Tcolor.Name = "Tcolor"
        Me.Tcolor.Size = New System.Drawing.Size(45, 20)
        Me.Tcolor.TabIndex = 2
        '
        'Ta
        '
        Me.Ta.Location = New System.Drawing.Point(74, 110)
        Me.Ta.Name = "Ta"
        Me.Ta.Size = New System.Drawing.Size(65, 20)
        Me.Ta.TabIndex = 4
        '
        'La
        '
        Me.La.AutoSize = True
        Me.La.Location = New System.Drawing.Point(16, 113)
        Me.La.Name = "La"
        Me.La.Size = New System.Drawing.Size(13, 13)
        Me.La.TabIndex = 3
        Me.La.Text = "a"
        '
        'Tpred
        '
        Me.Tpred.Location = New System.Drawing.Point(75, 175)
        Me.Tpred.Name = "Tpred"
        Me.Tpred.Size = New System.Drawing.Size(64, 20)
        Me.Tpred.TabIndex = 8
        '
        'Lpred
        '
        Me.Lpred.AutoSize = True
        Me.Lpred.Location = New System.Drawing.Point(16, 178)
        Me.Lpred.Name = "Lpred"
        Me.Lpred.Size = New System.Drawing.Size(53, 13)
        Me.Lpred.TabIndex = 7
        Me.Lpred.Text = "prediction"
        '
        'Tb
        '
        Me.Tb.Location = New System.Drawing.Point(74, 145)
        Me.Tb.Name = "Tb"
        Me.Tb.Size = New System.Drawing.Size(65, 20)
        Me.Tb.TabIndex = 6
        '
        'Lb
        '
        Me.Lb.AutoSize = True
        Me.Lb.Location = New System.Drawing.Point(16, 145)
        Me.Lb.Name = "Lb"
        Me.Lb.Size = New System.Drawing.Size(13, 13)
        Me.Lb.TabIndex = 5
        Me.Lb.Text = "b"
        '
        'ButtonClear
        '
        Me.ButtonClear.Location = New System.Drawing.Point(19, 24)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(61, 23)
        Me.ButtonClear.TabIndex = 9
        Me.ButtonClear.Text = "Clear"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(1, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(392, 366)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'Trev
        '
        Me.Trev.Location = New System.Drawing.Point(75, 205)
        Me.Trev.Name = "Trev"
        Me.Trev.Size = New System.Drawing.Size(36, 20)
        Me.Trev.TabIndex = 12
        '
        'Lrev
        '
        Me.Lrev.AutoSize = True
        Me.Lrev.Location = New System.Drawing.Point(16, 208)
        Me.Lrev.Name = "Lrev"
        Me.Lrev.Size = New System.Drawing.Size(53, 13)
        Me.Lrev.TabIndex = 11
        Me.Lrev.Text = "revolution"
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 369)
        Me.Controls.Add(Me.Trev)
        Me.Controls.Add(Me.Lrev)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.Tpred)
        Me.Controls.Add(Me.Lpred)
        Me.Controls.Add(Me.Tb)
        Me.Controls.Add(Me.Lb)
        Me.Controls.Add(Me.Ta)
        Me.Controls.Add(Me.La)
        Me.Controls.Add(Me.Tcolor)
        Me.Controls.Add(Me.Lcolor)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "Form3"
        Me.Text = "Time Evolution Display"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lcolor As System.Windows.Forms.Label
    Friend WithEvents Tcolor As System.Windows.Forms.TextBox
    Friend WithEvents Ta As System.Windows.Forms.TextBox
    Friend WithEvents La As System.Windows.Forms.Label
    Friend WithEvents Tpred As System.Windows.Forms.TextBox
    Friend WithEvents Lpred As System.Windows.Forms.Label
    Friend WithEvents Tb As System.Windows.Forms.TextBox
    Friend WithEvents Lb As System.Windows.Forms.Label
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Trev As System.Windows.Forms.TextBox
    Friend WithEvents Lrev As System.Windows.Forms.Label
End Class
