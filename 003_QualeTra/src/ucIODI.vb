Imports IOLDT_IODI
Imports IOLDT_IODI.iIODI

''' <summary>
''' Plug-in screen hosted through clsUcIODI. The host supplies the interfaces via SetIODI and
''' SetIODI_direct, and every other member uses vIODI without a null check, so SetIODI has to run
''' first.
''' </summary>
Public Class ucIODI
    Inherits IOLDT_IODI.clsUcIODI

    Dim v As New clsVariables

    Dim vIODI As IOLDT_IODI.iIODI
    Dim vIODI_direct As IOLDT_IODI.iIODI_direct
    Dim vPortState As IOLDT_IODI.iIODI.clsPortState

    ''' <summary>
    ''' Set while ParameterChanged pushes device values into NUDFilter and CBGainTime, so that their
    ''' change handlers don't write those same values back to the device.
    ''' </summary>
    Private DoNothing As Boolean = False
    ''' <summary>
    ''' Set while SetGainTime rebuilds the list. Items.Clear and the SelectedIndex assignment both
    ''' raise SelectedIndexChanged, and without this flag that would write PGA and TIM again.
    ''' </summary>
    Private CBGainTime_SelectedIndexChanged_Inactice As Boolean = False

    Public Sub New()
        InitializeComponent()

        AddHandler cmdReset.Click, AddressOf cmdReset_Click
        AddHandler UcTeachColor1.Teach, AddressOf UcTeachColor1_Teach
        AddHandler UcTeachIR.Teach, AddressOf UcTeachIR_Teach
        AddHandler UcTeachClear.Teach, AddressOf UcTeachClear_Teach
        AddHandler UcTeachColor4.Teach, AddressOf UcTeachColor4_Teach
        AddHandler UcTeachColor3.Teach, AddressOf UcTeachColor3_Teach
        AddHandler UcTeachColor2.Teach, AddressOf UcTeachColor2_Teach
        AddHandler cmdWhiteCalibration.Click, AddressOf cmdWhiteCalibration_Click
    End Sub

#Region "Overrides"
    '----------------------------------------------------------------------------------
    'Name:      SetIODI
    'Parameter: pIODI: Reference to the iIODI interface with all the functions to 
    'Result:    execute the IO-Link function calls.
    'Desc:      SetIODI is called when the GUI is activated the first time.
    '--
    Public Overrides Sub SetIODI(ByRef pIODI As IOLDT_IODI.iIODI)
        vIODI = pIODI
    End Sub

    '----------------------------------------------------------------------------------
    'Name:      SetIODI_direct
    'Parameter: pIODI_direct: Reference to the iIODI_direct interface with all 
    '           the functions to execute the IO-Link function calls on a device
    'Result:    level to bypass naming. Should not be used for the GUI.
    'Desc:      SetIOD is called when the GUI is activated the first time.
    '--
    Public Overrides Sub SetIODI_direct(ByRef pIODI_direct As IOLDT_IODI.iIODI_direct)
        vIODI_direct = pIODI_direct
    End Sub

    '----------------------------------------------------------------------------------
    'Name:      PortStateChanged
    'Parameter: PortState: Class containing all the information about the communication
    'status, the connected device, the port, the validation state, and the PDAccess
    'state.
    'Result:    Update of the GUI fields regarding the PortState information.
    'Desc:      The PortState class contains all information about the port and all
    '           parameters which are automatically updated. When a new information in
    '           the class is available, this function is called with the class content.
    '           take care that this function is not called too often per second. So avoid
    '           to update the GUI too often and avoid using Applicate.Doevents.
    Public Overrides Sub PortStateChanged(ByVal PortState As IOLDT_IODI.iIODI.clsPortState)
        vPortState = PortState
        Select Case vPortState.CommState
            Case iIODI.eCommState.COMM_DOWN
                Panel_Online.BackColor = Color.LightGray
            Case iIODI.eCommState.COMM_OK
                Panel_Online.BackColor = Color.LightGreen
            Case iIODI.eCommState.COMM_STARTUP
                Panel_Online.BackColor = Color.LightYellow
        End Select
        Select Case vPortState.UserRole
            Case iIODI.eUserRole.ROLE_OBSERVER
                tbUserRole.Text = "Observer"
            Case iIODI.eUserRole.ROLE_MAINTENANCE
                tbUserRole.Text = "Maintenance"
            Case iIODI.eUserRole.ROLE_SPECIALIST
                tbUserRole.Text = "Specialist"
        End Select
        tbPDAccess.Text = vPortState.PDAccess.ToString
        tbIODD.Text = vPortState.IODD
        lblLanguage.Text = vPortState.Language
        ' Refreshes the enabled state of the Direct Access controls after a communication change.
        ' It only has an effect while that tab is selected.
        TC_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    '----------------------------------------------------------------------------------
    'Name:      Activate
    'Parameter: -
    'Result:    Activation of the timer for updating process data
    'Desc:      Activate is called when the GUI is selected, either by the user by
    '           clicking on this GUI in the navigation area or by moving this GUI with
    '           navigation buttons on top. The purpose of this function is to prepare 
    '           the GUI but with an non destructive way. Only GUI specific initializations
    '           can be called but no communication to the connected device is allowed.
    Public Overrides Sub Activate()
        'just start timer for process data update
        TimerProcessData.Enabled = True

        'call PortStateChanged to update control with current information
        Call PortStateChanged(vIODI.GetPortState)

        'Write teachmode to SingleShot
        vIODI.SetWriteMode(iIODI.eWriteMode.SingleShot)

        ParameterChanged()
    End Sub

    '----------------------------------------------------------------------------------
    'Name:      ParameterChanged
    'Parameter: -
    'Result:    Update of teach values
    'Desc:      When parameters of the connected device change, this function is called. This function
    '           should update the control with the new parameter values
    Public Overrides Sub ParameterChanged()
        SetTeachValues(UcTeachColor1, v.V_AMB_Red_Value1.Name, v.V_AMB_Green_Value1.Name, v.V_AMB_Blue_Value1.Name, False)
        SetTeachValues(UcTeachColor2, v.V_AMB_Red_Value2.Name, v.V_AMB_Green_Value2.Name, v.V_AMB_Blue_Value2.Name, False)
        SetTeachValues(UcTeachColor3, v.V_AMB_Red_Value3.Name, v.V_AMB_Green_Value3.Name, v.V_AMB_Blue_Value3.Name, False)
        SetTeachValues(UcTeachColor4, v.V_AMB_Red_Value4.Name, v.V_AMB_Green_Value4.Name, v.V_AMB_Blue_Value4.Name, False)
        SetTeachValues(UcTeachClear, v.V_AMB_Clear_Limit.Name, False)
        SetTeachValues(UcTeachIR, v.V_AMB_IR_Limit.Name, False)

        Dim val As Integer
        DoNothing = True
        val = GetValue(v.V_AMB_Filter.Name, False)
        ' The filter box accepts 1 to 32, and assigning 0 would throw. GetValue also returns 0
        ' when a read fails, so 0 is shown as 1.
        If val = 0 Then val = 1
        NUDFilter.Value = val

        SetGainTime()
        ' Writes are suppressed until this line. Anything that throws before it leaves DoNothing
        ' set, and later filter and gain changes are then not written.
        DoNothing = False
    End Sub

    '----------------------------------------------------------------------------------
    'Name:      Deactivate
    'Parameter: -
    'Result:    Deactivation of the timer for updating process data
    'Desc:      This function is called when the GUI is deactivated, because another GUI is selected.
    Public Overrides Sub Deactivate()
        TimerProcessData.Enabled = False
    End Sub

    '----------------------------------------------------------------------------------
    'Name:      IOLEvent
    'Parameter: Evt: Class containing all the information of a received event as event
    'qualifier (code), severity, mode, device type (when mode Device is used) and the
    'event name.
    'Desc:      This function is called when the connected device
    '           detects an event.
    Public Overrides Sub IOLEvent(ByVal Evt As IOLDT_IODI.iIODI.clsEvent)
    End Sub
#End Region

    '----------------------------------------------------------------------------------
    'Name:      TimerProcessData_Tick
    'Parameter: sender, e: Internal variables from the timer.
    'Result:    Controls are updated regarding the Process Data
    'Desc:      When the communication state is in COMM_OK:
    '           the Process Data of the connected device are read and the controls
    '           are updated with the current values.
    '           Otherwise the Process Data controls are reset.
    Private Sub TimerProcessData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerProcessData.Tick
        ' disable this timer
        TimerProcessData.Enabled = False
        ' Poll ProcessDataRead
        If vIODI.GetPortState.CommState = iIODI.eCommState.COMM_OK Then

            ' Runs on every COMM_OK tick. If ReadProcessData returns Nothing, the controls keep
            ' the values from the previous tick.
            GBPDEnable(True)

            v.PD.ReadValues = vIODI.ReadProcessData

            If IsNothing(v.PD.ReadValues) = False Then
                Dim Red, Green, Blue, Clear, IR, Temp As Integer
                Dim Color1, Color2, Color3, Color4, ClearLimit, IRLimit As Boolean
                Dim TemperatureLimit, Pin2 As Boolean
                Dim R, G, B As Integer
                Dim percent As Single

                ' Red, green, blue, clear and IR bars treat 16384 as full scale. Top = (H-4) -
                ' CInt((H-4)*value/16384). With PanelR at 175 and Red 8192, 171*0.5 = 85.5 rounds
                ' to 86, giving Top 85 and Height 90.
                Red = v.PD.TN_PDIn_Red()
                Green = v.PD.TN_PDIn_Green()
                Blue = v.PD.TN_PDIn_Blue()
                Clear = v.PD.TN_PDIn_Clear()
                IR = v.PD.TN_PDIn_IR()
                Temp = v.PD.TN_PDIn_Temp()
                Color1 = v.PD.TN_PDIn_Color0()
                Color2 = v.PD.TN_PDIn_Color1()
                Color3 = v.PD.TN_PDIn_Color2()
                Color4 = v.PD.TN_PDIn_Color3()
                ClearLimit = v.PD.TN_PDIn_ClearLimit()
                IRLimit = v.PD.TN_PDIn_IRLimit()
                TemperatureLimit = v.PD.TN_PDIn_TemperatureLimit()
                Pin2 = v.PD.TN_PDIn_Pin2()

                ' Only a real change of Checked raises ChkPin2_CheckedChanged. That handler then
                ' writes the output image back to the device.
                ChkPin2.Checked = v.PD.TN_PDOut_Pin2

                'Color Red
                PanelRed.Top = PanelR.Height - 4 - CInt((PanelR.Height - 4) * Red / 16384)
                PanelRed.Height = PanelR.Height - PanelRed.Top

                'Color Green
                PanelGreen.Top = (PanelG.Height - 4) - CInt((PanelG.Height - 4) * Green / 16384)
                PanelGreen.Height = PanelG.Height - PanelGreen.Top

                'Color Blue
                PanelBlue.Top = (PanelB.Height - 4) - CInt((PanelB.Height - 4) * Blue / 16384)
                PanelBlue.Height = PanelB.Height - PanelBlue.Top

                'Color Clear
                PanelClear2.Top = (PanelClear1.Height - 4) - CInt((PanelClear1.Height - 4) * Clear / 16384)
                PanelClear2.Height = PanelClear1.Height - PanelClear2.Top

                'Color IR
                PanelIR2.Top = (PanelIR1.Height - 4) - CInt((PanelIR1.Height - 4) * IR / 16384)
                PanelIR2.Height = PanelIR1.Height - PanelIR2.Top

                'Color Temp
                PanelTemp2.Top = (PanelTemp1.Height - 4) - CInt((PanelTemp1.Height - 4) * (Temp + 200) / 800)
                PanelTemp2.Height = PanelTemp1.Height - PanelTemp2.Top


                'Color1
                If Color1 = True Then
                    PanelColor1.BackColor = Color.Green
                Else
                    PanelColor1.BackColor = Color.LightGray
                End If

                'Color2
                If Color2 = True Then
                    PanelColor2.BackColor = Color.Green
                Else
                    PanelColor2.BackColor = Color.LightGray
                End If

                'Color3 
                If Color3 = True Then
                    PanelColor3.BackColor = Color.Green
                Else
                    PanelColor3.BackColor = Color.LightGray
                End If
                'Color4
                If Color4 = True Then
                    PanelColor4.BackColor = Color.Green
                Else
                    PanelColor4.BackColor = Color.LightGray
                End If

                'ClearLimit
                If ClearLimit = True Then
                    PanelC.BackColor = Color.Green
                Else
                    PanelC.BackColor = Color.LightGray
                End If

                'IRLimit
                If IRLimit = True Then
                    PanelIR.BackColor = Color.Green
                Else
                    PanelIR.BackColor = Color.LightGray
                End If

                'Temp
                If TemperatureLimit = True Then
                    PanelTemp.BackColor = Color.Red
                Else
                    PanelTemp.BackColor = Color.LightGray
                End If

                'Pin2
                If Pin2 = True Then
                    PanelOut.BackColor = Color.Green
                Else
                    PanelOut.BackColor = Color.LightGray
                End If

                ' The text uses integer division by 100, so 10000 reads as 100 %. The bars use
                ' 16384 as full scale, so a full bar shows 163 %.
                TBR.Text = (Red \ 100).ToString & " %"
                TBG.Text = (Green \ 100).ToString & " %"
                TBB.Text = (Blue \ 100).ToString & " %"
                TBC.Text = (Clear \ 100).ToString & " %"
                TBI.Text = (IR \ 100).ToString & " %"
                ' Floating division keeps one decimal, so 253 shows as 25.3 °C. The decimal
                ' separator follows the current culture.
                TBT.Text = (Temp / 10).ToString & " °C"

                'Calculation color RGB 
                percent = 1.2
                ' 0.0255 * 1.2 = 0.0306 per count, so any channel from about 8334 up saturates at
                ' 255. Assigning to Integer rounds the product.
                R = Red * 0.0255 * percent
                If R > 255 Then R = 255
                G = Green * 0.0255 * percent
                If G > 255 Then G = 255
                B = Blue * 0.0255 * percent
                If B > 255 Then B = 255

                PanelColor.BackColor = Color.FromArgb(R, G, B)

            End If
        Else
            GBPDEnable(False)
        End If

        ' Re-enabled only after the update, so the 500 ms interval counts from the end of each
        ' tick. An exception before this line leaves polling stopped until Activate runs again.
        TimerProcessData.Enabled = True
    End Sub

    Private Sub SetTeachValues(ByRef uc As ucTeach, ByVal VarName As String, ByVal FromDev As Boolean)
        ' Device values are scaled down by 100 for the teach control. For example, 5000 becomes
        ' 50.
        uc.ValueR = GetValue(VarName, FromDev) / 100
    End Sub

    Private Sub SetTeachValues(ByRef uc As ucTeach, ByVal VarName1 As String, ByVal VarName2 As String, ByVal VarName3 As String, ByVal FromDev As Boolean)
        uc.ValueR = GetValue(VarName1, FromDev) / 100

        uc.ValueG = GetValue(VarName2, FromDev) / 100

        uc.ValueB = GetValue(VarName3, FromDev) / 100
    End Sub


    '----------------------------------------------------------------------------------
    'Name:      SetGainTime
    'Parameter: -
    'Result:    Combine V_AMBPGA and V_AMBTIM in one combobox
    'Desc:      Combine V_AMBPGA and V_AMBTIM in one combobox
    Private Sub SetGainTime()
        CBGainTime_SelectedIndexChanged_Inactice = True

        Dim PGA As Integer = GetValue(v.V_AMBPGA.Name, False)
        Dim TIM As Integer = GetValue(v.V_AMBTIM.Name, False)

        ' Rebuilt on every call. The order is time-major and gain-minor, and it must match both
        ' SetGainTime and CBGainTime_SelectedIndexChanged.
        CBGainTime.Items.Clear()
        CBGainTime.Items.Add("    1 x | 100ms")
        CBGainTime.Items.Add("  1/4 x | 100ms")
        CBGainTime.Items.Add(" 1/16 x | 100ms")
        CBGainTime.Items.Add("1/256 x | 100ms")
        CBGainTime.Items.Add("    1 x |  25ms")
        CBGainTime.Items.Add("  1/4 x |  25ms")
        CBGainTime.Items.Add(" 1/16 x |  25ms")
        CBGainTime.Items.Add("1/256 x |  25ms")
        CBGainTime.Items.Add("    1 x |   6ms")
        CBGainTime.Items.Add("  1/4 x |   6ms")
        CBGainTime.Items.Add(" 1/16 x |   6ms")
        CBGainTime.Items.Add("1/256 x |   6ms")
        CBGainTime.Items.Add("    1 x |   2ms")
        CBGainTime.Items.Add("  1/4 x |   2ms")
        CBGainTime.Items.Add(" 1/16 x |   2ms")
        CBGainTime.Items.Add("1/256 x |   2ms")

        ' Index = TIM*4 + PGA. For example, TIM 2 and PGA 1 give index 9, "1/4 x | 6ms". Both
        ' values must stay in 0..3, otherwise SelectedIndex throws.
        CBGainTime.SelectedIndex = (TIM * 4) + PGA
        CBGainTime_SelectedIndexChanged_Inactice = False
    End Sub

    '----------------------------------------------------------------------------------
    'Name:       GetValue()
    'Parameter:  -
    'Result:     parameter value
    'Desc:       The parameter value will be read with ReadVariable from the interface.
    Private Function GetValue(ByVal VarName As String, ByVal FromDev As Boolean) As Integer
        ' A failed read and a true 0 both return 0. States not listed here also fall through to 0.
        Dim result As Integer
        Dim ds As New iIODI.clsItemValue
        vIODI.ReadVariable(VarName, ds, FromDev)

        Select Case ds.state
            Case e_VariableState.ReadOK, e_VariableState.DifferentValue, e_VariableState.AccessRestricted, e_VariableState.UserWriteRequest
                ' Val parses only the leading numeric part and gives 0 for non-numeric text.
                ' Converting the Double to Integer rounds to the nearest even value on a tie.
                result = Val(ds.value)
            Case e_VariableState.DefaultNone
                Return 0
            Case e_VariableState.WriteError, e_VariableState.ReadError
                Return 0
        End Select
        Return result
    End Function

    '----------------------------------------------------------------------------------
    'Name:      ChkPin2_CheckedChanged()
    'Parameter: sender, e: Internal variables from the checkboxes.
    'Result:    If the checkbox Pin2 is changed Pin2 changes.
    'Desc:      When the communication state is in COMM_OK
    '           ProcessDataWrite is called.
    '           If it's not in COMM_OK Pin2 is in default 0.
    Private Sub ChkPin2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPin2.CheckedChanged
        If vIODI.GetPortState.CommState = iIODI.eCommState.COMM_OK Then
            v.PD.TN_PDOut_Pin2 = ChkPin2.Checked
            vIODI.WriteProcessDataOutput(v.PD.OutputValues, True)
        Else
            ' If the box was checked, this raises CheckedChanged once more. That second pass lands
            ' here again with no further change.
            ChkPin2.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' When disabled, only the R, G and B texts are cleared. The clear, IR and temperature texts
    ''' and bars keep their last values.
    ''' </summary>
    Private Sub GBPDEnable(ByVal Enable As Boolean)
        cmdReset.Enabled = Enable

        PanelRed.Visible = Enable
        PanelGreen.Visible = Enable
        PanelBlue.Visible = Enable
        ChkPin2.Enabled = Enable
        UcTeachColor1.TeachEnabled = Enable
        UcTeachColor2.TeachEnabled = Enable
        UcTeachColor3.TeachEnabled = Enable
        UcTeachColor4.TeachEnabled = Enable
        UcTeachClear.TeachEnabled = Enable
        UcTeachIR.TeachEnabled = Enable

        If Enable = False Then
            TBR.Text = ""
            TBG.Text = ""
            TBB.Text = ""
            PanelColor.BackColor = Color.White
            PanelColor1.BackColor = Color.LightGray
            PanelColor2.BackColor = Color.LightGray
            PanelColor3.BackColor = Color.LightGray
            PanelColor4.BackColor = Color.LightGray
            PanelC.BackColor = Color.LightGray
            PanelIR.BackColor = Color.LightGray
            PanelTemp.BackColor = Color.LightGray
            PanelOut.BackColor = Color.LightGray
        End If
    End Sub

    Private Sub NUDFilter_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDFilter.ValueChanged
        If DoNothing Then Exit Sub
        If IsNothing(vIODI) = False Then
            vIODI.WriteVariable(v.V_AMB_Filter.Name, NUDFilter.Value.ToString, True, False)
        End If
    End Sub

    '----------------------------------------------------------------------------------
    'Name:       V_AMBTIM & V_AMBPGA
    'Parameter:  -
    'Result:     -
    'Desc:       Selection of V_AMBTIM & V_AMBPGA
    Private Sub CBGainTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBGainTime.SelectedIndexChanged
        If DoNothing Then Exit Sub
        If CBGainTime_SelectedIndexChanged_Inactice = False Then
            Dim PGA As Integer, TIM As Integer
            ' Inverse of SetGainTime. For example, index 9 gives PGA 9 Mod 4 = 1 and TIM 9 \ 4 =
            ' 2.
            PGA = CBGainTime.SelectedIndex Mod 4
            TIM = CBGainTime.SelectedIndex \ 4
            ' PGA is written first with False and TIM last with True. The filter write also passes
            ' True for this argument.
            vIODI.WriteVariable(v.V_AMBPGA.Name, PGA.ToString, False, False)
            vIODI.WriteVariable(v.V_AMBTIM.Name, TIM.ToString, True, False)
        End If
    End Sub

    Private Sub cmdReadAST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadAST.Click
        Dim ba() As Byte = Nothing
        Dim Error_code As UShort = vIODI_direct.ReadVariable(24, 0, ba)
        Dim s As String = ""
        If Error_code = 0 Then
            For n As Integer = 0 To ba.Length - 1
                ' The tag ends at the first zero byte. Each byte is mapped through Chr, and the
                ' text box is left unchanged on error.
                If ba(n) = 0 Then Exit For
                s = s & Chr(ba(n))
            Next
            tbAST.Text = s
        Else
            MsgBox("Read Error", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub cmdWriteAST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteAST.Click
        ' Trimmed to 32 characters and shown that way, so the box matches what is sent. Shorter
        ' text is zero-padded to the full 32 bytes.
        tbAST.Text = Mid(tbAST.Text, 1, 32)
        Dim ba(31) As Byte
        Dim Error_code As UShort
        For n As Integer = 0 To 31
            If n < tbAST.Text.Length Then
                ' Asc uses the current ANSI code page, the same mapping Chr uses when reading the
                ' tag back.
                ba(n) = Asc(tbAST.Text(n))
            Else
                ba(n) = 0
            End If
        Next
        Error_code = vIODI_direct.WriteVariable(24, 0, ba)
        If Error_code <> 0 Then
            MsgBox("Write Error", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub TC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TC.SelectedIndexChanged
        ' Only index 1, the Direct Access tab, is refreshed. Its controls keep their old enabled
        ' state until that tab is selected.
        If TC.SelectedIndex = 1 Then
            Dim online As Boolean = (vIODI.GetPortState.CommState = iIODI.eCommState.COMM_OK)
            tbAST.Enabled = online
            cmdBEStart.Enabled = online
            cmdBEStore.Enabled = online
            cmdReadAST.Enabled = online
            cmdWriteAST.Enabled = online
        End If
    End Sub

    Private Sub cmdBEStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBEStart.Click
        ' Writes a single byte to index 2. Block End Store sends 5 to the same index.
        Dim ba() As Byte = {3}
        Dim Error_code As UShort = vIODI_direct.WriteVariable(2, 0, ba)
        If Error_code <> 0 Then
            MsgBox("Write Error", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SystemCommand(clsVariables.SC_RestoreFactorySettings)
    End Sub

    Private Sub cmdWhiteCalibration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SystemCommand(clsVariables.SC_WhiteCalibration)
    End Sub

    Private Sub UcTeachColor1_Teach()
        SystemCommand(clsVariables.SC_TeachColor1)
    End Sub

    Private Sub UcTeachColor2_Teach()
        SystemCommand(clsVariables.SC_TeachColor2)
    End Sub

    Private Sub UcTeachColor3_Teach()
        SystemCommand(clsVariables.SC_TeachColor3)
    End Sub

    Private Sub UcTeachColor4_Teach()
        SystemCommand(clsVariables.SC_TeachColor4)
    End Sub

    Private Sub UcTeachClear_Teach()
        SystemCommand(clsVariables.SC_TeachClear)
    End Sub

    Private Sub UcTeachIR_Teach()
        SystemCommand(clsVariables.SC_TeachIR)
    End Sub

    ''' <summary>
    ''' Sends a system command to index 2, then reloads the teach values and options from the device.
    ''' </summary>
    Private Sub SystemCommand(ByVal Code As Byte)
        Dim ba() As Byte = {Code}
        Dim Error_code As UShort = vIODI_direct.WriteVariable(2, 0, ba)
        If Error_code <> 0 Then
            MsgBox("Write Error", MsgBoxStyle.Critical)
        End If
        ParameterChanged()
    End Sub

    Private Sub cmdBEStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBEStore.Click
        Dim ba() As Byte = {5}
        Dim Error_code As UShort = vIODI_direct.WriteVariable(2, 0, ba)
        If Error_code <> 0 Then
            MsgBox("Write Error", MsgBoxStyle.Critical)
        End If
    End Sub

End Class
