<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucIODI
    Inherits IOLDT_IODI.clsUcIODI

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TimerProcessData = New System.Windows.Forms.Timer(Me.components)
        Me.GBPD = New System.Windows.Forms.GroupBox
        Me.cmdWhiteCalibration = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TBT = New System.Windows.Forms.TextBox
        Me.TBI = New System.Windows.Forms.TextBox
        Me.TBC = New System.Windows.Forms.TextBox
        Me.PanelTemp1 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.PanelTemp2 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.PanelIR1 = New System.Windows.Forms.Panel
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.PanelIR2 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.PanelClear1 = New System.Windows.Forms.Panel
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.PanelClear2 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.PanelOut = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.PanelTemp = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.PanelIR = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.PanelC = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.PanelColor4 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.PanelColor3 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.PanelColor2 = New System.Windows.Forms.Panel
        Me.PanelColor1 = New System.Windows.Forms.Panel
        Me.ChkPin2 = New System.Windows.Forms.CheckBox
        Me.TBB = New System.Windows.Forms.TextBox
        Me.TBG = New System.Windows.Forms.TextBox
        Me.TBR = New System.Windows.Forms.TextBox
        Me.PanelColor = New System.Windows.Forms.Panel
        Me.PanelB = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.PanelBlue = New System.Windows.Forms.Panel
        Me.PanelG = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.PanelGreen = New System.Windows.Forms.Panel
        Me.PanelR = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PanelRed = New System.Windows.Forms.Panel
        Me.lblColor = New System.Windows.Forms.Label
        Me.PB_Vendor = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.tbIODD = New System.Windows.Forms.TextBox
        Me.tbPDAccess = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.tbUserRole = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel_Online = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PB_Device = New System.Windows.Forms.PictureBox
        Me.cmdReset = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblFilter = New System.Windows.Forms.Label
        Me.lblGainTime = New System.Windows.Forms.Label
        Me.NUDFilter = New System.Windows.Forms.NumericUpDown
        Me.CBGainTime = New System.Windows.Forms.ComboBox
        Me.TC = New System.Windows.Forms.TabControl
        Me.TC1 = New System.Windows.Forms.TabPage
        Me.UcTeachIR = New QualeTra.ucTeach
        Me.UcTeachColor1 = New QualeTra.ucTeach
        Me.UcTeachClear = New QualeTra.ucTeach
        Me.UcTeachColor2 = New QualeTra.ucTeach
        Me.UcTeachColor4 = New QualeTra.ucTeach
        Me.UcTeachColor3 = New QualeTra.ucTeach
        Me.TC2 = New System.Windows.Forms.TabPage
        Me.cmdBEStart = New System.Windows.Forms.Button
        Me.cmdBEStore = New System.Windows.Forms.Button
        Me.cmdWriteAST = New System.Windows.Forms.Button
        Me.cmdReadAST = New System.Windows.Forms.Button
        Me.lblAST = New System.Windows.Forms.Label
        Me.tbAST = New System.Windows.Forms.TextBox
        Me.GBPD.SuspendLayout()
        Me.PanelTemp1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelIR1.SuspendLayout()
        Me.PanelClear1.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelG.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelR.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Device, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NUDFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TC.SuspendLayout()
        Me.TC1.SuspendLayout()
        Me.TC2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerProcessData
        '
        Me.TimerProcessData.Interval = 500
        '
        'GBPD
        '
        Me.GBPD.Controls.Add(Me.cmdWhiteCalibration)
        Me.GBPD.Controls.Add(Me.Label16)
        Me.GBPD.Controls.Add(Me.Label15)
        Me.GBPD.Controls.Add(Me.Label14)
        Me.GBPD.Controls.Add(Me.TBT)
        Me.GBPD.Controls.Add(Me.TBI)
        Me.GBPD.Controls.Add(Me.TBC)
        Me.GBPD.Controls.Add(Me.PanelTemp1)
        Me.GBPD.Controls.Add(Me.GroupBox1)
        Me.GBPD.Controls.Add(Me.PanelIR1)
        Me.GBPD.Controls.Add(Me.Label13)
        Me.GBPD.Controls.Add(Me.PanelClear1)
        Me.GBPD.Controls.Add(Me.Label12)
        Me.GBPD.Controls.Add(Me.PanelOut)
        Me.GBPD.Controls.Add(Me.Label11)
        Me.GBPD.Controls.Add(Me.PanelTemp)
        Me.GBPD.Controls.Add(Me.Label8)
        Me.GBPD.Controls.Add(Me.PanelIR)
        Me.GBPD.Controls.Add(Me.Label7)
        Me.GBPD.Controls.Add(Me.PanelC)
        Me.GBPD.Controls.Add(Me.Label6)
        Me.GBPD.Controls.Add(Me.PanelColor4)
        Me.GBPD.Controls.Add(Me.Label4)
        Me.GBPD.Controls.Add(Me.PanelColor3)
        Me.GBPD.Controls.Add(Me.Label3)
        Me.GBPD.Controls.Add(Me.PanelColor2)
        Me.GBPD.Controls.Add(Me.PanelColor1)
        Me.GBPD.Controls.Add(Me.ChkPin2)
        Me.GBPD.Controls.Add(Me.TBB)
        Me.GBPD.Controls.Add(Me.TBG)
        Me.GBPD.Controls.Add(Me.TBR)
        Me.GBPD.Controls.Add(Me.PanelColor)
        Me.GBPD.Controls.Add(Me.PanelB)
        Me.GBPD.Controls.Add(Me.PanelG)
        Me.GBPD.Controls.Add(Me.PanelR)
        Me.GBPD.Controls.Add(Me.lblColor)
        Me.GBPD.Location = New System.Drawing.Point(9, 124)
        Me.GBPD.Name = "GBPD"
        Me.GBPD.Size = New System.Drawing.Size(775, 266)
        Me.GBPD.TabIndex = 17
        Me.GBPD.TabStop = False
        Me.GBPD.Text = "Process Data"
        '
        'cmdWhiteCalibration
        '
        Me.cmdWhiteCalibration.Location = New System.Drawing.Point(161, 58)
        Me.cmdWhiteCalibration.Name = "cmdWhiteCalibration"
        Me.cmdWhiteCalibration.Size = New System.Drawing.Size(104, 22)
        Me.cmdWhiteCalibration.TabIndex = 29
        Me.cmdWhiteCalibration.Text = "White Calibration"
        Me.cmdWhiteCalibration.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(373, 33)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Temp"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(323, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 13)
        Me.Label15.TabIndex = 45
        Me.Label15.Text = "IR"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(272, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 13)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "Clear"
        '
        'TBT
        '
        Me.TBT.Location = New System.Drawing.Point(373, 238)
        Me.TBT.Name = "TBT"
        Me.TBT.ReadOnly = True
        Me.TBT.Size = New System.Drawing.Size(45, 20)
        Me.TBT.TabIndex = 43
        '
        'TBI
        '
        Me.TBI.Location = New System.Drawing.Point(323, 238)
        Me.TBI.Name = "TBI"
        Me.TBI.ReadOnly = True
        Me.TBI.Size = New System.Drawing.Size(44, 20)
        Me.TBI.TabIndex = 42
        '
        'TBC
        '
        Me.TBC.Location = New System.Drawing.Point(272, 238)
        Me.TBC.Name = "TBC"
        Me.TBC.ReadOnly = True
        Me.TBC.Size = New System.Drawing.Size(45, 20)
        Me.TBC.TabIndex = 41
        '
        'PanelTemp1
        '
        Me.PanelTemp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTemp1.Controls.Add(Me.Label17)
        Me.PanelTemp1.Controls.Add(Me.PanelTemp2)
        Me.PanelTemp1.Location = New System.Drawing.Point(373, 60)
        Me.PanelTemp1.Name = "PanelTemp1"
        Me.PanelTemp1.Size = New System.Drawing.Size(45, 174)
        Me.PanelTemp1.TabIndex = 23
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(0, 119)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 51
        Me.Label17.Text = "0"
        '
        'PanelTemp2
        '
        Me.PanelTemp2.BackColor = System.Drawing.Color.Gray
        Me.PanelTemp2.Location = New System.Drawing.Point(15, 147)
        Me.PanelTemp2.Name = "PanelTemp2"
        Me.PanelTemp2.Size = New System.Drawing.Size(21, 23)
        Me.PanelTemp2.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel9)
        Me.GroupBox1.Controls.Add(Me.Panel8)
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Controls.Add(Me.Panel6)
        Me.GroupBox1.Controls.Add(Me.Panel7)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Location = New System.Drawing.Point(599, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(166, 245)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Test Colors"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Red
        Me.Panel9.Location = New System.Drawing.Point(85, 174)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(73, 71)
        Me.Panel9.TabIndex = 38
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel8.Location = New System.Drawing.Point(6, 173)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(73, 71)
        Me.Panel8.TabIndex = 38
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Yellow
        Me.Panel5.Location = New System.Drawing.Point(85, 97)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(73, 71)
        Me.Panel5.TabIndex = 37
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Blue
        Me.Panel6.Location = New System.Drawing.Point(6, 96)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(73, 71)
        Me.Panel6.TabIndex = 38
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Lime
        Me.Panel7.Location = New System.Drawing.Point(85, 19)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(73, 71)
        Me.Panel7.TabIndex = 39
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Location = New System.Drawing.Point(6, 19)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(73, 71)
        Me.Panel4.TabIndex = 36
        '
        'PanelIR1
        '
        Me.PanelIR1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelIR1.Controls.Add(Me.Panel14)
        Me.PanelIR1.Controls.Add(Me.PanelIR2)
        Me.PanelIR1.Location = New System.Drawing.Point(323, 59)
        Me.PanelIR1.Name = "PanelIR1"
        Me.PanelIR1.Size = New System.Drawing.Size(44, 175)
        Me.PanelIR1.TabIndex = 22
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Black
        Me.Panel14.Location = New System.Drawing.Point(-6, 62)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(11, 10)
        Me.Panel14.TabIndex = 49
        '
        'PanelIR2
        '
        Me.PanelIR2.BackColor = System.Drawing.Color.Gray
        Me.PanelIR2.Location = New System.Drawing.Point(3, 149)
        Me.PanelIR2.Name = "PanelIR2"
        Me.PanelIR2.Size = New System.Drawing.Size(32, 22)
        Me.PanelIR2.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(459, 229)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(99, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Output Bit mirrowed"
        '
        'PanelClear1
        '
        Me.PanelClear1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelClear1.Controls.Add(Me.Panel13)
        Me.PanelClear1.Controls.Add(Me.PanelClear2)
        Me.PanelClear1.Location = New System.Drawing.Point(272, 59)
        Me.PanelClear1.Name = "PanelClear1"
        Me.PanelClear1.Size = New System.Drawing.Size(45, 175)
        Me.PanelClear1.TabIndex = 21
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Black
        Me.Panel13.Location = New System.Drawing.Point(-5, 62)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(11, 10)
        Me.Panel13.TabIndex = 48
        '
        'PanelClear2
        '
        Me.PanelClear2.BackColor = System.Drawing.Color.Gray
        Me.PanelClear2.Location = New System.Drawing.Point(3, 149)
        Me.PanelClear2.Name = "PanelClear2"
        Me.PanelClear2.Size = New System.Drawing.Size(33, 23)
        Me.PanelClear2.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(459, 205)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(130, 13)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "Temperatur Limit detected"
        '
        'PanelOut
        '
        Me.PanelOut.BackColor = System.Drawing.Color.LightGray
        Me.PanelOut.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelOut.Location = New System.Drawing.Point(435, 226)
        Me.PanelOut.Name = "PanelOut"
        Me.PanelOut.Size = New System.Drawing.Size(18, 18)
        Me.PanelOut.TabIndex = 34
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(459, 181)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(87, 13)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "IR Limit detected"
        '
        'PanelTemp
        '
        Me.PanelTemp.BackColor = System.Drawing.Color.LightGray
        Me.PanelTemp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTemp.Location = New System.Drawing.Point(435, 202)
        Me.PanelTemp.Name = "PanelTemp"
        Me.PanelTemp.Size = New System.Drawing.Size(18, 18)
        Me.PanelTemp.TabIndex = 34
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(459, 157)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Ambient Light Limit detected"
        '
        'PanelIR
        '
        Me.PanelIR.BackColor = System.Drawing.Color.LightGray
        Me.PanelIR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelIR.Location = New System.Drawing.Point(435, 178)
        Me.PanelIR.Name = "PanelIR"
        Me.PanelIR.Size = New System.Drawing.Size(18, 18)
        Me.PanelIR.TabIndex = 32
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(459, 133)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Color 4 detected"
        '
        'PanelC
        '
        Me.PanelC.BackColor = System.Drawing.Color.LightGray
        Me.PanelC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelC.Location = New System.Drawing.Point(435, 154)
        Me.PanelC.Name = "PanelC"
        Me.PanelC.Size = New System.Drawing.Size(18, 18)
        Me.PanelC.TabIndex = 30
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(459, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Color 3 detected"
        '
        'PanelColor4
        '
        Me.PanelColor4.BackColor = System.Drawing.Color.LightGray
        Me.PanelColor4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelColor4.Location = New System.Drawing.Point(435, 130)
        Me.PanelColor4.Name = "PanelColor4"
        Me.PanelColor4.Size = New System.Drawing.Size(18, 18)
        Me.PanelColor4.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(459, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Color 2 detected"
        '
        'PanelColor3
        '
        Me.PanelColor3.BackColor = System.Drawing.Color.LightGray
        Me.PanelColor3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelColor3.Location = New System.Drawing.Point(435, 106)
        Me.PanelColor3.Name = "PanelColor3"
        Me.PanelColor3.Size = New System.Drawing.Size(18, 18)
        Me.PanelColor3.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(459, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Color 1 detected"
        '
        'PanelColor2
        '
        Me.PanelColor2.BackColor = System.Drawing.Color.LightGray
        Me.PanelColor2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelColor2.Location = New System.Drawing.Point(435, 82)
        Me.PanelColor2.Name = "PanelColor2"
        Me.PanelColor2.Size = New System.Drawing.Size(18, 18)
        Me.PanelColor2.TabIndex = 30
        '
        'PanelColor1
        '
        Me.PanelColor1.BackColor = System.Drawing.Color.LightGray
        Me.PanelColor1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelColor1.Location = New System.Drawing.Point(435, 58)
        Me.PanelColor1.Name = "PanelColor1"
        Me.PanelColor1.Size = New System.Drawing.Size(18, 18)
        Me.PanelColor1.TabIndex = 28
        '
        'ChkPin2
        '
        Me.ChkPin2.AutoSize = True
        Me.ChkPin2.Location = New System.Drawing.Point(435, 13)
        Me.ChkPin2.Name = "ChkPin2"
        Me.ChkPin2.Size = New System.Drawing.Size(73, 17)
        Me.ChkPin2.TabIndex = 27
        Me.ChkPin2.Text = "Output Bit"
        Me.ChkPin2.UseVisualStyleBackColor = True
        '
        'TBB
        '
        Me.TBB.Location = New System.Drawing.Point(110, 239)
        Me.TBB.Name = "TBB"
        Me.TBB.ReadOnly = True
        Me.TBB.Size = New System.Drawing.Size(45, 20)
        Me.TBB.TabIndex = 24
        '
        'TBG
        '
        Me.TBG.Location = New System.Drawing.Point(60, 239)
        Me.TBG.Name = "TBG"
        Me.TBG.ReadOnly = True
        Me.TBG.Size = New System.Drawing.Size(44, 20)
        Me.TBG.TabIndex = 23
        '
        'TBR
        '
        Me.TBR.Location = New System.Drawing.Point(9, 239)
        Me.TBR.Name = "TBR"
        Me.TBR.ReadOnly = True
        Me.TBR.Size = New System.Drawing.Size(45, 20)
        Me.TBR.TabIndex = 22
        '
        'PanelColor
        '
        Me.PanelColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelColor.Location = New System.Drawing.Point(161, 86)
        Me.PanelColor.Name = "PanelColor"
        Me.PanelColor.Size = New System.Drawing.Size(104, 148)
        Me.PanelColor.TabIndex = 21
        '
        'PanelB
        '
        Me.PanelB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelB.Controls.Add(Me.Panel3)
        Me.PanelB.Controls.Add(Me.PanelBlue)
        Me.PanelB.Location = New System.Drawing.Point(110, 59)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(45, 174)
        Me.PanelB.TabIndex = 20
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Blue
        Me.Panel3.Controls.Add(Me.Panel12)
        Me.Panel3.Location = New System.Drawing.Point(1, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 171)
        Me.Panel3.TabIndex = 2
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Black
        Me.Panel12.Location = New System.Drawing.Point(0, 62)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(11, 10)
        Me.Panel12.TabIndex = 48
        '
        'PanelBlue
        '
        Me.PanelBlue.BackColor = System.Drawing.Color.Blue
        Me.PanelBlue.Location = New System.Drawing.Point(14, 148)
        Me.PanelBlue.Name = "PanelBlue"
        Me.PanelBlue.Size = New System.Drawing.Size(22, 23)
        Me.PanelBlue.TabIndex = 1
        '
        'PanelG
        '
        Me.PanelG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelG.Controls.Add(Me.Panel2)
        Me.PanelG.Controls.Add(Me.PanelGreen)
        Me.PanelG.Location = New System.Drawing.Point(60, 58)
        Me.PanelG.Name = "PanelG"
        Me.PanelG.Size = New System.Drawing.Size(44, 175)
        Me.PanelG.TabIndex = 19
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Green
        Me.Panel2.Controls.Add(Me.Panel11)
        Me.Panel2.Location = New System.Drawing.Point(1, -1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 173)
        Me.Panel2.TabIndex = 2
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Black
        Me.Panel11.Location = New System.Drawing.Point(0, 63)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(11, 10)
        Me.Panel11.TabIndex = 48
        '
        'PanelGreen
        '
        Me.PanelGreen.BackColor = System.Drawing.Color.Green
        Me.PanelGreen.Location = New System.Drawing.Point(13, 149)
        Me.PanelGreen.Name = "PanelGreen"
        Me.PanelGreen.Size = New System.Drawing.Size(22, 22)
        Me.PanelGreen.TabIndex = 1
        '
        'PanelR
        '
        Me.PanelR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelR.Controls.Add(Me.Panel10)
        Me.PanelR.Controls.Add(Me.Panel1)
        Me.PanelR.Controls.Add(Me.PanelRed)
        Me.PanelR.Location = New System.Drawing.Point(9, 58)
        Me.PanelR.Name = "PanelR"
        Me.PanelR.Size = New System.Drawing.Size(45, 175)
        Me.PanelR.TabIndex = 18
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Black
        Me.Panel10.Location = New System.Drawing.Point(0, 63)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(11, 10)
        Me.Panel10.TabIndex = 47
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Red
        Me.Panel1.Location = New System.Drawing.Point(1, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(10, 174)
        Me.Panel1.TabIndex = 1
        '
        'PanelRed
        '
        Me.PanelRed.BackColor = System.Drawing.Color.Red
        Me.PanelRed.Location = New System.Drawing.Point(14, 149)
        Me.PanelRed.Name = "PanelRed"
        Me.PanelRed.Size = New System.Drawing.Size(22, 23)
        Me.PanelRed.TabIndex = 0
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.Location = New System.Drawing.Point(6, 33)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(80, 13)
        Me.lblColor.TabIndex = 3
        Me.lblColor.Text = "Measured color"
        '
        'PB_Vendor
        '
        Me.PB_Vendor.AutoSize = True
        Me.PB_Vendor.Location = New System.Drawing.Point(381, 42)
        Me.PB_Vendor.Name = "PB_Vendor"
        Me.PB_Vendor.Size = New System.Drawing.Size(114, 13)
        Me.PB_Vendor.TabIndex = 12
        Me.PB_Vendor.Text = "ELNERO-Color-01-IODGUI"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblLanguage)
        Me.GroupBox6.Controls.Add(Me.tbIODD)
        Me.GroupBox6.Controls.Add(Me.tbPDAccess)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.tbUserRole)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Panel_Online)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.PictureBox1)
        Me.GroupBox6.Controls.Add(Me.PB_Device)
        Me.GroupBox6.Controls.Add(Me.PB_Vendor)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(593, 115)
        Me.GroupBox6.TabIndex = 22
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Sample for Open Device GUI"
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.Location = New System.Drawing.Point(568, 42)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(19, 13)
        Me.lblLanguage.TabIndex = 32
        Me.lblLanguage.Text = "nn"
        '
        'tbIODD
        '
        Me.tbIODD.Location = New System.Drawing.Point(384, 16)
        Me.tbIODD.Name = "tbIODD"
        Me.tbIODD.ReadOnly = True
        Me.tbIODD.Size = New System.Drawing.Size(203, 20)
        Me.tbIODD.TabIndex = 31
        '
        'tbPDAccess
        '
        Me.tbPDAccess.Location = New System.Drawing.Point(531, 64)
        Me.tbPDAccess.Name = "tbPDAccess"
        Me.tbPDAccess.ReadOnly = True
        Me.tbPDAccess.Size = New System.Drawing.Size(56, 20)
        Me.tbPDAccess.TabIndex = 30
        Me.tbPDAccess.Text = "rw"
        Me.tbPDAccess.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(416, 67)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(109, 13)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "Process Data Access"
        '
        'tbUserRole
        '
        Me.tbUserRole.Location = New System.Drawing.Point(384, 89)
        Me.tbUserRole.Name = "tbUserRole"
        Me.tbUserRole.ReadOnly = True
        Me.tbUserRole.Size = New System.Drawing.Size(203, 20)
        Me.tbUserRole.TabIndex = 28
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(283, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "User Role"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(283, 67)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Connection Status"
        '
        'Panel_Online
        '
        Me.Panel_Online.BackColor = System.Drawing.Color.LightGray
        Me.Panel_Online.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Online.Location = New System.Drawing.Point(384, 64)
        Me.Panel_Online.Name = "Panel_Online"
        Me.Panel_Online.Size = New System.Drawing.Size(16, 16)
        Me.Panel_Online.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(283, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "IODD"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(283, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "GUI DLL"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = My.Resources.Resources.ELNERO_logo
        Me.PictureBox1.Location = New System.Drawing.Point(9, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(160, 90)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'PB_Device
        '
        Me.PB_Device.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB_Device.Image = My.Resources.Resources.ELNERO_Color_01_pic
        Me.PB_Device.Location = New System.Drawing.Point(175, 19)
        Me.PB_Device.Name = "PB_Device"
        Me.PB_Device.Size = New System.Drawing.Size(90, 90)
        Me.PB_Device.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Device.TabIndex = 20
        Me.PB_Device.TabStop = False
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(6, 75)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(152, 22)
        Me.cmdReset.TabIndex = 19
        Me.cmdReset.Text = "Reset to factory settings"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblFilter)
        Me.GroupBox2.Controls.Add(Me.lblGainTime)
        Me.GroupBox2.Controls.Add(Me.NUDFilter)
        Me.GroupBox2.Controls.Add(Me.CBGainTime)
        Me.GroupBox2.Controls.Add(Me.cmdReset)
        Me.GroupBox2.Location = New System.Drawing.Point(608, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(176, 103)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options"
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Location = New System.Drawing.Point(6, 55)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(29, 13)
        Me.lblFilter.TabIndex = 24
        Me.lblFilter.Text = "Filter"
        '
        'lblGainTime
        '
        Me.lblGainTime.AutoSize = True
        Me.lblGainTime.Location = New System.Drawing.Point(6, 30)
        Me.lblGainTime.Name = "lblGainTime"
        Me.lblGainTime.Size = New System.Drawing.Size(32, 13)
        Me.lblGainTime.TabIndex = 23
        Me.lblGainTime.Text = "Conv"
        '
        'NUDFilter
        '
        Me.NUDFilter.Location = New System.Drawing.Point(85, 52)
        Me.NUDFilter.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.NUDFilter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDFilter.Name = "NUDFilter"
        Me.NUDFilter.Size = New System.Drawing.Size(73, 20)
        Me.NUDFilter.TabIndex = 22
        Me.NUDFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDFilter.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CBGainTime
        '
        Me.CBGainTime.FormattingEnabled = True
        Me.CBGainTime.Location = New System.Drawing.Point(45, 27)
        Me.CBGainTime.Name = "CBGainTime"
        Me.CBGainTime.Size = New System.Drawing.Size(113, 21)
        Me.CBGainTime.TabIndex = 21
        '
        'TC
        '
        Me.TC.Controls.Add(Me.TC1)
        Me.TC.Controls.Add(Me.TC2)
        Me.TC.Location = New System.Drawing.Point(9, 396)
        Me.TC.Name = "TC"
        Me.TC.SelectedIndex = 0
        Me.TC.Size = New System.Drawing.Size(775, 175)
        Me.TC.TabIndex = 24
        '
        'TC1
        '
        Me.TC1.Controls.Add(Me.UcTeachIR)
        Me.TC1.Controls.Add(Me.UcTeachColor1)
        Me.TC1.Controls.Add(Me.UcTeachClear)
        Me.TC1.Controls.Add(Me.UcTeachColor2)
        Me.TC1.Controls.Add(Me.UcTeachColor4)
        Me.TC1.Controls.Add(Me.UcTeachColor3)
        Me.TC1.Location = New System.Drawing.Point(4, 22)
        Me.TC1.Name = "TC1"
        Me.TC1.Padding = New System.Windows.Forms.Padding(3)
        Me.TC1.Size = New System.Drawing.Size(767, 149)
        Me.TC1.TabIndex = 0
        Me.TC1.Text = "Teach Limits"
        Me.TC1.UseVisualStyleBackColor = True
        '
        'UcTeachIR
        '
        Me.UcTeachIR.Location = New System.Drawing.Point(638, 6)
        Me.UcTeachIR.Name = "UcTeachIR"
        Me.UcTeachIR.OperationMode = QualeTra.ucTeach.eOperationMode.value
        Me.UcTeachIR.Size = New System.Drawing.Size(121, 136)
        Me.UcTeachIR.TabIndex = 5
        Me.UcTeachIR.TeachEnabled = False
        Me.UcTeachIR.TeachName = "Teach Infra Red"
        Me.UcTeachIR.ValueB = 0
        Me.UcTeachIR.ValueG = 0
        Me.UcTeachIR.ValueR = 50
        '
        'UcTeachColor1
        '
        Me.UcTeachColor1.Location = New System.Drawing.Point(3, 6)
        Me.UcTeachColor1.Name = "UcTeachColor1"
        Me.UcTeachColor1.OperationMode = QualeTra.ucTeach.eOperationMode.color
        Me.UcTeachColor1.Size = New System.Drawing.Size(121, 136)
        Me.UcTeachColor1.TabIndex = 0
        Me.UcTeachColor1.TeachEnabled = False
        Me.UcTeachColor1.TeachName = "Teach Color 1"
        Me.UcTeachColor1.ValueB = 50
        Me.UcTeachColor1.ValueG = 50
        Me.UcTeachColor1.ValueR = 50
        '
        'UcTeachClear
        '
        Me.UcTeachClear.Location = New System.Drawing.Point(511, 6)
        Me.UcTeachClear.Name = "UcTeachClear"
        Me.UcTeachClear.OperationMode = QualeTra.ucTeach.eOperationMode.value
        Me.UcTeachClear.Size = New System.Drawing.Size(121, 136)
        Me.UcTeachClear.TabIndex = 4
        Me.UcTeachClear.TeachEnabled = False
        Me.UcTeachClear.TeachName = "Teach Ambient Light"
        Me.UcTeachClear.ValueB = 0
        Me.UcTeachClear.ValueG = 0
        Me.UcTeachClear.ValueR = 50
        '
        'UcTeachColor2
        '
        Me.UcTeachColor2.Location = New System.Drawing.Point(130, 6)
        Me.UcTeachColor2.Name = "UcTeachColor2"
        Me.UcTeachColor2.OperationMode = QualeTra.ucTeach.eOperationMode.color
        Me.UcTeachColor2.Size = New System.Drawing.Size(121, 136)
        Me.UcTeachColor2.TabIndex = 1
        Me.UcTeachColor2.TeachEnabled = False
        Me.UcTeachColor2.TeachName = "Teach Color 2"
        Me.UcTeachColor2.ValueB = 50
        Me.UcTeachColor2.ValueG = 50
        Me.UcTeachColor2.ValueR = 50
        '
        'UcTeachColor4
        '
        Me.UcTeachColor4.Location = New System.Drawing.Point(384, 6)
        Me.UcTeachColor4.Name = "UcTeachColor4"
        Me.UcTeachColor4.OperationMode = QualeTra.ucTeach.eOperationMode.color
        Me.UcTeachColor4.Size = New System.Drawing.Size(121, 136)
        Me.UcTeachColor4.TabIndex = 3
        Me.UcTeachColor4.TeachEnabled = False
        Me.UcTeachColor4.TeachName = "Teach Color 4"
        Me.UcTeachColor4.ValueB = 50
        Me.UcTeachColor4.ValueG = 50
        Me.UcTeachColor4.ValueR = 50
        '
        'UcTeachColor3
        '
        Me.UcTeachColor3.Location = New System.Drawing.Point(257, 6)
        Me.UcTeachColor3.Name = "UcTeachColor3"
        Me.UcTeachColor3.OperationMode = QualeTra.ucTeach.eOperationMode.color
        Me.UcTeachColor3.Size = New System.Drawing.Size(121, 136)
        Me.UcTeachColor3.TabIndex = 2
        Me.UcTeachColor3.TeachEnabled = False
        Me.UcTeachColor3.TeachName = "Teach Color 3"
        Me.UcTeachColor3.ValueB = 50
        Me.UcTeachColor3.ValueG = 50
        Me.UcTeachColor3.ValueR = 50
        '
        'TC2
        '
        Me.TC2.Controls.Add(Me.cmdBEStart)
        Me.TC2.Controls.Add(Me.cmdBEStore)
        Me.TC2.Controls.Add(Me.cmdWriteAST)
        Me.TC2.Controls.Add(Me.cmdReadAST)
        Me.TC2.Controls.Add(Me.lblAST)
        Me.TC2.Controls.Add(Me.tbAST)
        Me.TC2.Location = New System.Drawing.Point(4, 22)
        Me.TC2.Name = "TC2"
        Me.TC2.Padding = New System.Windows.Forms.Padding(3)
        Me.TC2.Size = New System.Drawing.Size(767, 149)
        Me.TC2.TabIndex = 1
        Me.TC2.Text = "Direct Access"
        Me.TC2.UseVisualStyleBackColor = True
        '
        'cmdBEStart
        '
        Me.cmdBEStart.Location = New System.Drawing.Point(467, 33)
        Me.cmdBEStart.Name = "cmdBEStart"
        Me.cmdBEStart.Size = New System.Drawing.Size(107, 25)
        Me.cmdBEStart.TabIndex = 33
        Me.cmdBEStart.Text = "Block Start"
        Me.cmdBEStart.UseVisualStyleBackColor = True
        '
        'cmdBEStore
        '
        Me.cmdBEStore.Location = New System.Drawing.Point(467, 95)
        Me.cmdBEStore.Name = "cmdBEStore"
        Me.cmdBEStore.Size = New System.Drawing.Size(107, 25)
        Me.cmdBEStore.TabIndex = 32
        Me.cmdBEStore.Text = "Block End Store"
        Me.cmdBEStore.UseVisualStyleBackColor = True
        '
        'cmdWriteAST
        '
        Me.cmdWriteAST.Location = New System.Drawing.Point(580, 64)
        Me.cmdWriteAST.Name = "cmdWriteAST"
        Me.cmdWriteAST.Size = New System.Drawing.Size(107, 25)
        Me.cmdWriteAST.TabIndex = 31
        Me.cmdWriteAST.Text = "Write"
        Me.cmdWriteAST.UseVisualStyleBackColor = True
        '
        'cmdReadAST
        '
        Me.cmdReadAST.Location = New System.Drawing.Point(467, 64)
        Me.cmdReadAST.Name = "cmdReadAST"
        Me.cmdReadAST.Size = New System.Drawing.Size(107, 25)
        Me.cmdReadAST.TabIndex = 30
        Me.cmdReadAST.Text = "Read"
        Me.cmdReadAST.UseVisualStyleBackColor = True
        '
        'lblAST
        '
        Me.lblAST.AutoSize = True
        Me.lblAST.Location = New System.Drawing.Point(56, 70)
        Me.lblAST.Name = "lblAST"
        Me.lblAST.Size = New System.Drawing.Size(122, 13)
        Me.lblAST.TabIndex = 29
        Me.lblAST.Text = "Application Specific Tag"
        '
        'tbAST
        '
        Me.tbAST.Location = New System.Drawing.Point(205, 67)
        Me.tbAST.Name = "tbAST"
        Me.tbAST.Size = New System.Drawing.Size(243, 20)
        Me.tbAST.TabIndex = 28
        '
        'ucIODI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TC)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GBPD)
        Me.Name = "ucIODI"
        Me.Size = New System.Drawing.Size(795, 574)
        Me.GBPD.ResumeLayout(False)
        Me.GBPD.PerformLayout()
        Me.PanelTemp1.ResumeLayout(False)
        Me.PanelTemp1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.PanelIR1.ResumeLayout(False)
        Me.PanelClear1.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.PanelG.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PanelR.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Device, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NUDFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TC.ResumeLayout(False)
        Me.TC1.ResumeLayout(False)
        Me.TC2.ResumeLayout(False)
        Me.TC2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimerProcessData As System.Windows.Forms.Timer
    Friend WithEvents GBPD As System.Windows.Forms.GroupBox
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents PB_Vendor As System.Windows.Forms.Label
    Friend WithEvents PB_Device As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel_Online As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents UcTeachColor1 As QualeTra.ucTeach
    Friend WithEvents UcTeachIR As QualeTra.ucTeach
    Friend WithEvents UcTeachClear As QualeTra.ucTeach
    Friend WithEvents UcTeachColor4 As QualeTra.ucTeach
    Friend WithEvents UcTeachColor3 As QualeTra.ucTeach
    Friend WithEvents UcTeachColor2 As QualeTra.ucTeach
    Friend WithEvents PanelColor As System.Windows.Forms.Panel
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PanelBlue As System.Windows.Forms.Panel
    Friend WithEvents PanelG As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PanelGreen As System.Windows.Forms.Panel
    Friend WithEvents PanelR As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanelRed As System.Windows.Forms.Panel
    Friend WithEvents TBB As System.Windows.Forms.TextBox
    Friend WithEvents TBG As System.Windows.Forms.TextBox
    Friend WithEvents TBR As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbUserRole As System.Windows.Forms.TextBox
    Friend WithEvents ChkPin2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PanelIR As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PanelC As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PanelColor4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelColor3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelColor2 As System.Windows.Forms.Panel
    Friend WithEvents PanelColor1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PanelOut As System.Windows.Forms.Panel
    Friend WithEvents PanelTemp As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents PanelTemp1 As System.Windows.Forms.Panel
    Friend WithEvents PanelTemp2 As System.Windows.Forms.Panel
    Friend WithEvents PanelIR1 As System.Windows.Forms.Panel
    Friend WithEvents PanelIR2 As System.Windows.Forms.Panel
    Friend WithEvents PanelClear1 As System.Windows.Forms.Panel
    Friend WithEvents PanelClear2 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TBT As System.Windows.Forms.TextBox
    Friend WithEvents TBI As System.Windows.Forms.TextBox
    Friend WithEvents TBC As System.Windows.Forms.TextBox
    Friend WithEvents cmdWhiteCalibration As System.Windows.Forms.Button
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CBGainTime As System.Windows.Forms.ComboBox
    Friend WithEvents NUDFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents lblGainTime As System.Windows.Forms.Label
    Friend WithEvents tbPDAccess As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tbIODD As System.Windows.Forms.TextBox
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents TC As System.Windows.Forms.TabControl
    Friend WithEvents TC1 As System.Windows.Forms.TabPage
    Friend WithEvents TC2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdWriteAST As System.Windows.Forms.Button
    Friend WithEvents cmdReadAST As System.Windows.Forms.Button
    Friend WithEvents lblAST As System.Windows.Forms.Label
    Friend WithEvents tbAST As System.Windows.Forms.TextBox
    Friend WithEvents cmdBEStart As System.Windows.Forms.Button
    Friend WithEvents cmdBEStore As System.Windows.Forms.Button

End Class
