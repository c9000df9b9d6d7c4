<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DemoForm1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DemoForm1))
        Me.Label6 = New System.Windows.Forms.Label()
        Me.updateDemoTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PressureLabel1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.engModeBtn = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LP1 = New System.Windows.Forms.RadioButton()
        Me.LP2 = New System.Windows.Forms.RadioButton()
        Me.lp2lbl = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(202, 9)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(283, 26)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Pressure"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'updateDemoTimer
        '
        Me.updateDemoTimer.Interval = 50
        '
        'PressureLabel1
        '
        Me.PressureLabel1.AutoEllipsis = True
        Me.PressureLabel1.BackColor = System.Drawing.Color.DarkBlue
        Me.PressureLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PressureLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PressureLabel1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.PressureLabel1.Location = New System.Drawing.Point(202, 39)
        Me.PressureLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PressureLabel1.Name = "PressureLabel1"
        Me.PressureLabel1.Size = New System.Drawing.Size(283, 101)
        Me.PressureLabel1.TabIndex = 11
        Me.PressureLabel1.Text = "0xFFFF"
        Me.PressureLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(191, 221)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(246, 30)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "MEMS sensing element"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'engModeBtn
        '
        Me.engModeBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.engModeBtn.Location = New System.Drawing.Point(16, 582)
        Me.engModeBtn.Margin = New System.Windows.Forms.Padding(4)
        Me.engModeBtn.Name = "engModeBtn"
        Me.engModeBtn.Size = New System.Drawing.Size(61, 31)
        Me.engModeBtn.TabIndex = 19
        Me.engModeBtn.Text = "Main"
        Me.engModeBtn.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(-4, 391)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(253, 41)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "pressure ports (differential)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.Location = New System.Drawing.Point(57, 136)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(557, 477)
        Me.Label1.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(476, 221)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 32)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "ASIC"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LP1
        '
        Me.LP1.AutoSize = True
        Me.LP1.Location = New System.Drawing.Point(16, 12)
        Me.LP1.Margin = New System.Windows.Forms.Padding(4)
        Me.LP1.Name = "LP1"
        Me.LP1.Size = New System.Drawing.Size(67, 19)
        Me.LP1.TabIndex = 22
        Me.LP1.TabStop = True
        Me.LP1.Text = "LP-1420"
        Me.LP1.UseVisualStyleBackColor = True
        '
        'LP2
        '
        Me.LP2.AutoSize = True
        Me.LP2.Checked = True
        Me.LP2.Location = New System.Drawing.Point(16, 39)
        Me.LP2.Margin = New System.Windows.Forms.Padding(4)
        Me.LP2.Name = "LP2"
        Me.LP2.Size = New System.Drawing.Size(67, 19)
        Me.LP2.TabIndex = 23
        Me.LP2.TabStop = True
        Me.LP2.Text = "LP-1440"
        Me.LP2.UseVisualStyleBackColor = True
        '
        'lp2lbl
        '
        Me.lp2lbl.Image = CType(resources.GetObject("lp2lbl.Image"), System.Drawing.Image)
        Me.lp2lbl.Location = New System.Drawing.Point(16, 140)
        Me.lp2lbl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lp2lbl.Name = "lp2lbl"
        Me.lp2lbl.Size = New System.Drawing.Size(657, 545)
        Me.lp2lbl.TabIndex = 24
        Me.lp2lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(94, 485)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(202, 20)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "MEMS Sensing Element"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(338, 531)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 20)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "ASIC"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(153, 180)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(315, 41)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "pressure ports (differential)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DemoForm1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(686, 669)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.engModeBtn)
        Me.Controls.Add(Me.LP2)
        Me.Controls.Add(Me.LP1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PressureLabel1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lp2lbl)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximumSize = New System.Drawing.Size(831, 708)
        Me.Name = "DemoForm1"
        Me.ShowInTaskbar = False
        Me.Text = "Demo Mode"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As Label
    Friend WithEvents updateDemoTimer As Timer
    Friend WithEvents PressureLabel1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents engModeBtn As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents LP1 As RadioButton
    Friend WithEvents LP2 As RadioButton
    Friend WithEvents lp2lbl As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
End Class
