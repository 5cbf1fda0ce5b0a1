<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChirpGenerator
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents CtrlFrequency As System.Windows.Forms.TrackBar
    Friend WithEvents lblFrequency As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CtrlPower As System.Windows.Forms.TrackBar
    Friend WithEvents lblPower As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CtrlDecay As System.Windows.Forms.TrackBar
    Friend WithEvents LblDecay As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CtrlPeriod As System.Windows.Forms.TrackBar
    Friend WithEvents LblPeriod As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CtrlFrequency = New System.Windows.Forms.TrackBar()
        Me.lblFrequency = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CtrlPower = New System.Windows.Forms.TrackBar()
        Me.lblPower = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CtrlDecay = New System.Windows.Forms.TrackBar()
        Me.LblDecay = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CtrlPeriod = New System.Windows.Forms.TrackBar()
        Me.LblPeriod = New System.Windows.Forms.Label()
        CType(Me.CtrlFrequency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.CtrlPower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.CtrlDecay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.CtrlPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CtrlFrequency
        '
        Me.CtrlFrequency.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CtrlFrequency.LargeChange = 200
        Me.CtrlFrequency.Location = New System.Drawing.Point(6, 19)
        Me.CtrlFrequency.Maximum = 4000
        Me.CtrlFrequency.Minimum = 100
        Me.CtrlFrequency.Name = "CtrlFrequency"
        Me.CtrlFrequency.Size = New System.Drawing.Size(188, 42)
        Me.CtrlFrequency.SmallChange = 100
        Me.CtrlFrequency.TabIndex = 0
        Me.CtrlFrequency.TickFrequency = 100
        Me.CtrlFrequency.Value = 1000
        '
        'lblFrequency
        '
        Me.lblFrequency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFrequency.AutoSize = True
        Me.lblFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrequency.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFrequency.Location = New System.Drawing.Point(200, 19)
        Me.lblFrequency.Name = "lblFrequency"
        Me.lblFrequency.Size = New System.Drawing.Size(52, 16)
        Me.lblFrequency.TabIndex = 2
        Me.lblFrequency.Text = "1,0 KHz"
        Me.lblFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.CtrlFrequency)
        Me.GroupBox1.Controls.Add(Me.lblFrequency)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(262, 72)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Frequency"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.CtrlPower)
        Me.GroupBox2.Controls.Add(Me.lblPower)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 81)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(262, 72)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Power"
        '
        'CtrlPower
        '
        Me.CtrlPower.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CtrlPower.LargeChange = 10
        Me.CtrlPower.Location = New System.Drawing.Point(6, 19)
        Me.CtrlPower.Maximum = 0
        Me.CtrlPower.Minimum = -100
        Me.CtrlPower.Name = "CtrlPower"
        Me.CtrlPower.Size = New System.Drawing.Size(188, 42)
        Me.CtrlPower.TabIndex = 0
        Me.CtrlPower.TickFrequency = 10
        '
        'lblPower
        '
        Me.lblPower.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPower.AutoSize = True
        Me.lblPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPower.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPower.Location = New System.Drawing.Point(203, 19)
        Me.lblPower.Name = "lblPower"
        Me.lblPower.Size = New System.Drawing.Size(39, 16)
        Me.lblPower.TabIndex = 2
        Me.lblPower.Text = "-0 dB"
        Me.lblPower.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.CtrlDecay)
        Me.GroupBox3.Controls.Add(Me.LblDecay)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 160)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(262, 72)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Decay"
        '
        'CtrlDecay
        '
        Me.CtrlDecay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CtrlDecay.LargeChange = 10
        Me.CtrlDecay.Location = New System.Drawing.Point(6, 19)
        Me.CtrlDecay.Maximum = 100
        Me.CtrlDecay.Minimum = 1
        Me.CtrlDecay.Name = "CtrlDecay"
        Me.CtrlDecay.Size = New System.Drawing.Size(188, 42)
        Me.CtrlDecay.TabIndex = 0
        Me.CtrlDecay.TickFrequency = 10
        Me.CtrlDecay.Value = 10
        '
        'LblDecay
        '
        Me.LblDecay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblDecay.AutoSize = True
        Me.LblDecay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDecay.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDecay.Location = New System.Drawing.Point(203, 19)
        Me.LblDecay.Name = "LblDecay"
        Me.LblDecay.Size = New System.Drawing.Size(50, 16)
        Me.LblDecay.TabIndex = 2
        Me.LblDecay.Text = "999 ms"
        Me.LblDecay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.CtrlPeriod)
        Me.GroupBox4.Controls.Add(Me.LblPeriod)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 238)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(262, 72)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Period"
        '
        'CtrlPeriod
        '
        Me.CtrlPeriod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CtrlPeriod.LargeChange = 10
        Me.CtrlPeriod.Location = New System.Drawing.Point(6, 19)
        Me.CtrlPeriod.Maximum = 100
        Me.CtrlPeriod.Minimum = 1
        Me.CtrlPeriod.Name = "CtrlPeriod"
        Me.CtrlPeriod.Size = New System.Drawing.Size(188, 42)
        Me.CtrlPeriod.TabIndex = 0
        Me.CtrlPeriod.TickFrequency = 10
        Me.CtrlPeriod.Value = 20
        '
        'LblPeriod
        '
        Me.LblPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblPeriod.AutoSize = True
        Me.LblPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPeriod.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPeriod.Location = New System.Drawing.Point(203, 19)
        Me.LblPeriod.Name = "LblPeriod"
        Me.LblPeriod.Size = New System.Drawing.Size(50, 16)
        Me.LblPeriod.TabIndex = 2
        Me.LblPeriod.Text = "999 ms"
        Me.LblPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChirpGenerator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ChirpGenerator"
        Me.Size = New System.Drawing.Size(268, 328)
        CType(Me.CtrlFrequency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.CtrlPower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.CtrlDecay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.CtrlPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
