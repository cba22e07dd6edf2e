<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCamLedControlSample
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnGreen = New System.Windows.Forms.Button()
        Me.btnRed = New System.Windows.Forms.Button()
        Me.btnAll = New System.Windows.Forms.Button()
        Me.btnOff = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtIP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtStartIP = New System.Windows.Forms.TextBox()
        Me.txtEndIP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnGCCollect = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboLedNum = New System.Windows.Forms.ComboBox()
        Me.btnFire = New System.Windows.Forms.Button()
        Me.btnOnOff = New System.Windows.Forms.Button()
        Me.txtUserColor = New System.Windows.Forms.TextBox()
        Me.btnUserColor = New System.Windows.Forms.Button()
        Me.btnUserFire = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnColorMemory = New System.Windows.Forms.Button()
        Me.txtUserFireColor2 = New System.Windows.Forms.TextBox()
        Me.txtColorMemory6 = New System.Windows.Forms.TextBox()
        Me.txtColorMemory5 = New System.Windows.Forms.TextBox()
        Me.txtColorMemory4 = New System.Windows.Forms.TextBox()
        Me.txtColorMemory3 = New System.Windows.Forms.TextBox()
        Me.txtColorMemory2 = New System.Windows.Forms.TextBox()
        Me.txtColorMemory1 = New System.Windows.Forms.TextBox()
        Me.txtUserFireColor1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnLampOn = New System.Windows.Forms.Button()
        Me.btnLEDOFF = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGreen
        '
        Me.btnGreen.Location = New System.Drawing.Point(354, 12)
        Me.btnGreen.Name = "btnGreen"
        Me.btnGreen.Size = New System.Drawing.Size(107, 35)
        Me.btnGreen.TabIndex = 0
        Me.btnGreen.Text = "Green"
        Me.btnGreen.UseVisualStyleBackColor = True
        '
        'btnRed
        '
        Me.btnRed.Location = New System.Drawing.Point(354, 53)
        Me.btnRed.Name = "btnRed"
        Me.btnRed.Size = New System.Drawing.Size(107, 35)
        Me.btnRed.TabIndex = 0
        Me.btnRed.Text = "Red"
        Me.btnRed.UseVisualStyleBackColor = True
        '
        'btnAll
        '
        Me.btnAll.Location = New System.Drawing.Point(354, 94)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(107, 35)
        Me.btnAll.TabIndex = 0
        Me.btnAll.Text = "Yellow"
        Me.btnAll.UseVisualStyleBackColor = True
        '
        'btnOff
        '
        Me.btnOff.Location = New System.Drawing.Point(354, 135)
        Me.btnOff.Name = "btnOff"
        Me.btnOff.Size = New System.Drawing.Size(107, 35)
        Me.btnOff.TabIndex = 0
        Me.btnOff.Text = "Off"
        Me.btnOff.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "IP :"
        '
        'txtIP
        '
        Me.txtIP.Location = New System.Drawing.Point(64, 32)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(126, 21)
        Me.txtIP.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(206, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "ex)10.7.61."
        '
        'txtStartIP
        '
        Me.txtStartIP.Location = New System.Drawing.Point(73, 102)
        Me.txtStartIP.Name = "txtStartIP"
        Me.txtStartIP.Size = New System.Drawing.Size(58, 21)
        Me.txtStartIP.TabIndex = 2
        '
        'txtEndIP
        '
        Me.txtEndIP.Location = New System.Drawing.Point(205, 101)
        Me.txtEndIP.Name = "txtEndIP"
        Me.txtEndIP.Size = New System.Drawing.Size(58, 21)
        Me.txtEndIP.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Start :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(178, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "End :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(137, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "ex)1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(269, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 12)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "ex)100"
        '
        'btnGCCollect
        '
        Me.btnGCCollect.Location = New System.Drawing.Point(354, 280)
        Me.btnGCCollect.Name = "btnGCCollect"
        Me.btnGCCollect.Size = New System.Drawing.Size(107, 35)
        Me.btnGCCollect.TabIndex = 0
        Me.btnGCCollect.Text = "가비지컬렉트"
        Me.btnGCCollect.UseVisualStyleBackColor = True
        Me.btnGCCollect.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(34, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 12)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "LED NUM :"
        '
        'cboLedNum
        '
        Me.cboLedNum.FormattingEnabled = True
        Me.cboLedNum.Items.AddRange(New Object() {"ALL", "1", "2", "3", "4"})
        Me.cboLedNum.Location = New System.Drawing.Point(108, 71)
        Me.cboLedNum.Name = "cboLedNum"
        Me.cboLedNum.Size = New System.Drawing.Size(82, 20)
        Me.cboLedNum.TabIndex = 3
        '
        'btnFire
        '
        Me.btnFire.Location = New System.Drawing.Point(354, 176)
        Me.btnFire.Name = "btnFire"
        Me.btnFire.Size = New System.Drawing.Size(107, 35)
        Me.btnFire.TabIndex = 0
        Me.btnFire.Text = "Flashing"
        Me.btnFire.UseVisualStyleBackColor = True
        Me.btnFire.Visible = False
        '
        'btnOnOff
        '
        Me.btnOnOff.Location = New System.Drawing.Point(359, 225)
        Me.btnOnOff.Name = "btnOnOff"
        Me.btnOnOff.Size = New System.Drawing.Size(101, 40)
        Me.btnOnOff.TabIndex = 4
        Me.btnOnOff.Text = "자동 점멸"
        Me.btnOnOff.UseVisualStyleBackColor = True
        Me.btnOnOff.Visible = False
        '
        'txtUserColor
        '
        Me.txtUserColor.Location = New System.Drawing.Point(12, 25)
        Me.txtUserColor.Name = "txtUserColor"
        Me.txtUserColor.Size = New System.Drawing.Size(58, 21)
        Me.txtUserColor.TabIndex = 2
        Me.txtUserColor.Tag = "7"
        Me.txtUserColor.Text = "888"
        '
        'btnUserColor
        '
        Me.btnUserColor.Location = New System.Drawing.Point(111, 18)
        Me.btnUserColor.Name = "btnUserColor"
        Me.btnUserColor.Size = New System.Drawing.Size(175, 40)
        Me.btnUserColor.TabIndex = 4
        Me.btnUserColor.Text = "user select color"
        Me.btnUserColor.UseVisualStyleBackColor = True
        '
        'btnUserFire
        '
        Me.btnUserFire.Location = New System.Drawing.Point(201, 60)
        Me.btnUserFire.Name = "btnUserFire"
        Me.btnUserFire.Size = New System.Drawing.Size(101, 40)
        Me.btnUserFire.TabIndex = 4
        Me.btnUserFire.Text = "User Flashing"
        Me.btnUserFire.UseVisualStyleBackColor = True
        Me.btnUserFire.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.btnColorMemory)
        Me.GroupBox1.Controls.Add(Me.btnUserFire)
        Me.GroupBox1.Controls.Add(Me.btnUserColor)
        Me.GroupBox1.Controls.Add(Me.txtUserFireColor2)
        Me.GroupBox1.Controls.Add(Me.txtColorMemory6)
        Me.GroupBox1.Controls.Add(Me.txtColorMemory5)
        Me.GroupBox1.Controls.Add(Me.txtColorMemory4)
        Me.GroupBox1.Controls.Add(Me.txtColorMemory3)
        Me.GroupBox1.Controls.Add(Me.txtColorMemory2)
        Me.GroupBox1.Controls.Add(Me.txtColorMemory1)
        Me.GroupBox1.Controls.Add(Me.txtUserFireColor1)
        Me.GroupBox1.Controls.Add(Me.txtUserColor)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 153)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(335, 296)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "256 Color"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(163, 248)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(29, 22)
        Me.Button6.TabIndex = 5
        Me.Button6.Tag = "6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(163, 223)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(29, 22)
        Me.Button5.TabIndex = 5
        Me.Button5.Tag = "5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(163, 197)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(29, 22)
        Me.Button4.TabIndex = 5
        Me.Button4.Tag = "4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(163, 172)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(29, 22)
        Me.Button3.TabIndex = 5
        Me.Button3.Tag = "3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(163, 145)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(29, 22)
        Me.Button2.TabIndex = 5
        Me.Button2.Tag = "2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(167, 70)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(29, 22)
        Me.Button9.TabIndex = 5
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(73, 71)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(29, 22)
        Me.Button8.TabIndex = 5
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(73, 24)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(29, 22)
        Me.Button7.TabIndex = 5
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(163, 117)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(29, 22)
        Me.Button1.TabIndex = 5
        Me.Button1.Tag = "1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnColorMemory
        '
        Me.btnColorMemory.Location = New System.Drawing.Point(201, 118)
        Me.btnColorMemory.Name = "btnColorMemory"
        Me.btnColorMemory.Size = New System.Drawing.Size(101, 151)
        Me.btnColorMemory.TabIndex = 4
        Me.btnColorMemory.Text = "Send user defined Color"
        Me.btnColorMemory.UseVisualStyleBackColor = True
        '
        'txtUserFireColor2
        '
        Me.txtUserFireColor2.Location = New System.Drawing.Point(106, 71)
        Me.txtUserFireColor2.Name = "txtUserFireColor2"
        Me.txtUserFireColor2.Size = New System.Drawing.Size(58, 21)
        Me.txtUserFireColor2.TabIndex = 2
        Me.txtUserFireColor2.Tag = "9"
        Me.txtUserFireColor2.Text = "008"
        Me.txtUserFireColor2.Visible = False
        '
        'txtColorMemory6
        '
        Me.txtColorMemory6.Location = New System.Drawing.Point(103, 248)
        Me.txtColorMemory6.Name = "txtColorMemory6"
        Me.txtColorMemory6.Size = New System.Drawing.Size(58, 21)
        Me.txtColorMemory6.TabIndex = 2
        Me.txtColorMemory6.Tag = "6"
        Me.txtColorMemory6.Text = "888"
        '
        'txtColorMemory5
        '
        Me.txtColorMemory5.Location = New System.Drawing.Point(103, 223)
        Me.txtColorMemory5.Name = "txtColorMemory5"
        Me.txtColorMemory5.Size = New System.Drawing.Size(58, 21)
        Me.txtColorMemory5.TabIndex = 2
        Me.txtColorMemory5.Tag = "5"
        Me.txtColorMemory5.Text = "008"
        '
        'txtColorMemory4
        '
        Me.txtColorMemory4.Location = New System.Drawing.Point(103, 196)
        Me.txtColorMemory4.Name = "txtColorMemory4"
        Me.txtColorMemory4.Size = New System.Drawing.Size(58, 21)
        Me.txtColorMemory4.TabIndex = 2
        Me.txtColorMemory4.Tag = "4"
        Me.txtColorMemory4.Text = "880"
        '
        'txtColorMemory3
        '
        Me.txtColorMemory3.Location = New System.Drawing.Point(103, 172)
        Me.txtColorMemory3.Name = "txtColorMemory3"
        Me.txtColorMemory3.Size = New System.Drawing.Size(58, 21)
        Me.txtColorMemory3.TabIndex = 2
        Me.txtColorMemory3.Tag = "3"
        Me.txtColorMemory3.Text = "800"
        '
        'txtColorMemory2
        '
        Me.txtColorMemory2.Location = New System.Drawing.Point(103, 145)
        Me.txtColorMemory2.Name = "txtColorMemory2"
        Me.txtColorMemory2.Size = New System.Drawing.Size(58, 21)
        Me.txtColorMemory2.TabIndex = 2
        Me.txtColorMemory2.Tag = "2"
        Me.txtColorMemory2.Text = "080"
        '
        'txtColorMemory1
        '
        Me.txtColorMemory1.Location = New System.Drawing.Point(103, 118)
        Me.txtColorMemory1.Name = "txtColorMemory1"
        Me.txtColorMemory1.Size = New System.Drawing.Size(58, 21)
        Me.txtColorMemory1.TabIndex = 2
        Me.txtColorMemory1.Tag = "1"
        Me.txtColorMemory1.Text = "000"
        '
        'txtUserFireColor1
        '
        Me.txtUserFireColor1.Location = New System.Drawing.Point(12, 71)
        Me.txtUserFireColor1.Name = "txtUserFireColor1"
        Me.txtUserFireColor1.Size = New System.Drawing.Size(58, 21)
        Me.txtUserFireColor1.TabIndex = 2
        Me.txtUserFireColor1.Tag = "8"
        Me.txtUserFireColor1.Text = "888"
        Me.txtUserFireColor1.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(5, 251)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(91, 12)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Default(White) :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(5, 226)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 12)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Default(Blue) :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 199)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Default(Yellow) :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 175)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Default(Red) :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 150)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Default(Green) :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Default(Off) :"
        '
        'btnLampOn
        '
        Me.btnLampOn.Location = New System.Drawing.Point(374, 338)
        Me.btnLampOn.Name = "btnLampOn"
        Me.btnLampOn.Size = New System.Drawing.Size(70, 31)
        Me.btnLampOn.TabIndex = 6
        Me.btnLampOn.Text = "조명 ON"
        Me.btnLampOn.UseVisualStyleBackColor = True
        Me.btnLampOn.Visible = False
        '
        'btnLEDOFF
        '
        Me.btnLEDOFF.Location = New System.Drawing.Point(374, 385)
        Me.btnLEDOFF.Name = "btnLEDOFF"
        Me.btnLEDOFF.Size = New System.Drawing.Size(70, 31)
        Me.btnLEDOFF.TabIndex = 6
        Me.btnLEDOFF.Text = "조명 OFF"
        Me.btnLEDOFF.UseVisualStyleBackColor = True
        Me.btnLEDOFF.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(366, 425)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(47, 23)
        Me.Button10.TabIndex = 7
        Me.Button10.Text = "Button10"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'frmCamLedControlSample
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(492, 461)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.btnLEDOFF)
        Me.Controls.Add(Me.btnLampOn)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOnOff)
        Me.Controls.Add(Me.cboLedNum)
        Me.Controls.Add(Me.txtEndIP)
        Me.Controls.Add(Me.txtStartIP)
        Me.Controls.Add(Me.txtIP)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnGCCollect)
        Me.Controls.Add(Me.btnOff)
        Me.Controls.Add(Me.btnAll)
        Me.Controls.Add(Me.btnRed)
        Me.Controls.Add(Me.btnFire)
        Me.Controls.Add(Me.btnGreen)
        Me.Name = "frmCamLedControlSample"
        Me.Text = "Lamp test"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnGreen As System.Windows.Forms.Button
    Friend WithEvents btnRed As System.Windows.Forms.Button
    Friend WithEvents btnAll As System.Windows.Forms.Button
    Friend WithEvents btnOff As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtStartIP As System.Windows.Forms.TextBox
    Friend WithEvents txtEndIP As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnGCCollect As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboLedNum As System.Windows.Forms.ComboBox
    Friend WithEvents btnFire As System.Windows.Forms.Button
    Friend WithEvents btnOnOff As System.Windows.Forms.Button
    Friend WithEvents txtUserColor As System.Windows.Forms.TextBox
    Friend WithEvents btnUserColor As System.Windows.Forms.Button
    Friend WithEvents btnUserFire As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtUserFireColor2 As System.Windows.Forms.TextBox
    Friend WithEvents txtUserFireColor1 As System.Windows.Forms.TextBox
    Friend WithEvents btnColorMemory As System.Windows.Forms.Button
    Friend WithEvents txtColorMemory6 As System.Windows.Forms.TextBox
    Friend WithEvents txtColorMemory5 As System.Windows.Forms.TextBox
    Friend WithEvents txtColorMemory4 As System.Windows.Forms.TextBox
    Friend WithEvents txtColorMemory3 As System.Windows.Forms.TextBox
    Friend WithEvents txtColorMemory2 As System.Windows.Forms.TextBox
    Friend WithEvents txtColorMemory1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents btnLampOn As System.Windows.Forms.Button
    Friend WithEvents btnLEDOFF As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button

End Class
