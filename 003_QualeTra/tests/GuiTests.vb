Imports IOLDT_IODI
Imports Xunit

''' <summary>
''' Each test hosts the GUI on the example device file and reads its state through controls looked
''' up by name.
''' </summary>
Public Class GuiTests

    <Fact>
    Public Sub ActivateShowsPortStateAndLoadsDeviceValuesWithoutWriting()
        Using h As New HostedGui
            Assert.Equal(Color.LightGreen, h.Ctl(Of Panel)("Panel_Online").BackColor)
            Assert.Equal("Specialist", h.Ctl(Of TextBox)("tbUserRole").Text)
            Assert.Equal("ReadWrite", h.Ctl(Of TextBox)("tbPDAccess").Text)
            ' The expected texts and values here are those of the example device file that
            ' HostedGui loads.
            Assert.Equal("QualeTra-Color-01-IODD1.1.xml", h.Ctl(Of TextBox)("tbIODD").Text)
            Assert.Equal("en", h.Ctl(Of Label)("lblLanguage").Text)
            Assert.Equal({80, 20, 10}, {h.Teach("UcTeachColor1").ValueR, h.Teach("UcTeachColor1").ValueG, h.Teach("UcTeachColor1").ValueB})
            Assert.Equal(75, h.Teach("UcTeachColor3").ValueB)
            Assert.Equal(40, h.Teach("UcTeachClear").ValueR)
            Assert.Equal(25, h.Teach("UcTeachIR").ValueR)
            Assert.Equal(4D, h.Ctl(Of NumericUpDown)("NUDFilter").Value)
            Assert.Equal(9, h.Ctl(Of ComboBox)("CBGainTime").SelectedIndex)
            ' Loading reads the device variables but writes none; the only logged call is the
            ' write mode set during setup.
            Assert.Equal({"SetWriteMode SingleShot"}, h.Device.Writes)
        End Using
    End Sub

    <Fact>
    Public Sub FailedReadGivesZeroAndFilterZeroShowsOne()
        ' The added line V_AMB_Filter=0 comes after the file's own line, so it overrides it.
        Using h As New HostedGui("V_AMB_Filter=0")
            ' A name missing from Variables makes ReadVariable return an empty value with
            ' ReadError. After ParameterChanged reloads, that one colour channel reads 0, while
            ' Red on the same teach control is still read.
            h.Device.Variables.Remove("V_AMB_Green_Value2")
            h.Gui.ParameterChanged()
            Assert.Equal(0, h.Teach("UcTeachColor2").ValueG)
            Assert.Equal(15, h.Teach("UcTeachColor2").ValueR)
            ' A filter of 0 read from the device is shown as 1.
            Assert.Equal(1D, h.Ctl(Of NumericUpDown)("NUDFilter").Value)
            Assert.Equal(1, h.Device.Writes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub TimerDecodesProcessDataAndClearsWhenCommunicationIsDown()
        Using h As New HostedGui
            h.WaitForProcessData()
            ' The temperature's expected text is built with ToString, so the decimal separator
            ' follows the current culture.
            Assert.Equal({"60 %", "35 %", "12 %", "80 %", "9 %", (25.3).ToString & " °C"},
                         Array.ConvertAll({"TBR", "TBG", "TBB", "TBC", "TBI", "TBT"}, Function(n) h.Ctl(Of TextBox)(n).Text))
            Assert.Equal(Color.FromArgb(184, 107, 37).ToArgb, h.Ctl(Of Panel)("PanelColor").BackColor.ToArgb)
            Assert.Equal(Color.Green, h.Ctl(Of Panel)("PanelColor2").BackColor)
            Assert.Equal(Color.Green, h.Ctl(Of Panel)("PanelIR").BackColor)
            Assert.Equal(Color.LightGray, h.Ctl(Of Panel)("PanelColor1").BackColor)
            Assert.True(h.Teach("UcTeachColor1").TeachEnabled)

            ' The GUI receives this same PortState object from GetPortState, so the timer notices
            ' the change without a call to PortStateChanged.
            h.Device.PortState.CommState = iIODI.eCommState.COMM_DOWN
            h.WaitFor(Function() h.Ctl(Of TextBox)("TBR").Text = "")
            Assert.Equal(Color.White, h.Ctl(Of Panel)("PanelColor").BackColor)
            Assert.Equal(Color.LightGray, h.Ctl(Of Panel)("PanelColor2").BackColor)
            Assert.False(h.Teach("UcTeachColor1").TeachEnabled)
            Assert.False(h.Ctl(Of CheckBox)("ChkPin2").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OutputBitWritesTheOutputImageOnlyWhenCommunicating()
        Using h As New HostedGui
            h.WaitForProcessData()
            Dim box = h.Ctl(Of CheckBox)("ChkPin2")
            box.Checked = True
            ' Each toggle writes a one-byte output image with bit 0 set or cleared.
            Assert.Equal({CByte(1)}, h.Device.ProcessDataOut)
            box.Checked = False
            Assert.Equal({CByte(0)}, h.Device.ProcessDataOut)

            h.Device.PortState.CommState = iIODI.eCommState.COMM_STARTUP
            ' Outside COMM_OK the box is unchecked again and nothing is sent, so only the two
            ' earlier toggles are counted as output writes.
            box.Checked = True
            Assert.False(box.Checked)
            Assert.Equal(2, h.Device.Writes.Where(Function(w) w.StartsWith("WriteProcessDataOutput")).Count)
        End Using
    End Sub

    <Fact>
    Public Sub FilterAndGainTimeChangesAreWritten()
        ' With both starting at 0, choosing index 9 writes V_AMBPGA=1 and then V_AMBTIM=2.
        ' V_AMBPGA is written with ToDevice False, the other two with True.
        Using h As New HostedGui("V_AMBPGA=0", "V_AMBTIM=0")
            h.Ctl(Of NumericUpDown)("NUDFilter").Value = 7
            h.Ctl(Of ComboBox)("CBGainTime").SelectedIndex = 9
            Assert.Equal({"SetWriteMode SingleShot",
                          "WriteVariable V_AMB_Filter=7 (True, False)",
                          "WriteVariable V_AMBPGA=1 (False, False)",
                          "WriteVariable V_AMBTIM=2 (True, False)"}, h.Device.Writes)
        End Using
    End Sub

    <Fact>
    Public Sub CommandButtonsSendTheirCodesAndReload()
        Using h As New HostedGui
            h.WaitForProcessData()
            Dim buttons As New Dictionary(Of Button, Byte) From {
                {h.Ctl(Of Button)("cmdReset"), 130},
                {h.Ctl(Of Button)("cmdWhiteCalibration"), 166}}
            For Each name In {"UcTeachColor1", "UcTeachColor2", "UcTeachColor3", "UcTeachColor4", "UcTeachClear", "UcTeachIR"}
                ' buttons.Count - 2 is 0 for the first teach button, because the two command
                ' buttons are already in the map; the six teach buttons therefore expect codes 160
                ' to 165.
                buttons.Add(CType(h.Teach(name).Controls.Find("cmdTeach", True)(0), Button), CByte(160 + buttons.Count - 2))
            Next
            Dim filter = 10
            For Each b In buttons
                filter += 1
                ' The filter is changed on the host before each click. Seeing the new value in
                ' NUDFilter afterwards shows that each command reloads the variables.
                h.Device.Variables("V_AMB_Filter") = filter.ToString
                b.Key.PerformClick()
                Assert.Equal({b.Value}, h.Device.Indexes(2))
                Assert.Equal(CDec(filter), h.Ctl(Of NumericUpDown)("NUDFilter").Value)
            Next
            ' Eight buttons, each writing one byte to index 2, subindex 0.
            Assert.Equal(8, h.Device.Writes.Where(Function(w) w.StartsWith("WriteIndex 2.0")).Count)
        End Using
    End Sub

    <Fact>
    Public Sub DirectAccessReadsAndWritesTheTagAndBlockCommands()
        Using h As New HostedGui
            ' Tab 1 holds the direct index access controls.
            h.Ctl(Of TabControl)("TC").SelectedIndex = 1
            Dim tag = h.Ctl(Of TextBox)("tbAST")
            Assert.True(tag.Enabled)
            h.Ctl(Of Button)("cmdReadAST").PerformClick()
            Assert.Equal("Line 3 sorter", tag.Text)

            tag.Text = "Tag"
            h.Ctl(Of Button)("cmdWriteAST").PerformClick()
            ' The tag is written as 32 bytes, its characters followed by zero padding: "Tag" fills
            ' bytes 0 to 2 and leaves the other 29 at zero.
            Dim expected(31) As Byte
            expected(0) = AscW("T"c) : expected(1) = AscW("a"c) : expected(2) = AscW("g"c)
            Assert.Equal(expected, h.Device.Indexes(24))

            h.Ctl(Of Button)("cmdBEStart").PerformClick()
            ' The block buttons write the single bytes 3 and 5 to index 2.
            Assert.Equal({CByte(3)}, h.Device.Indexes(2))
            h.Ctl(Of Button)("cmdBEStore").PerformClick()
            Assert.Equal({CByte(5)}, h.Device.Indexes(2))

            h.Device.PortState.CommState = iIODI.eCommState.COMM_DOWN
            ' Here PortStateChanged is called directly, and it is what disables the tag box and
            ' its write button.
            h.Gui.PortStateChanged(h.Device.PortState)
            Assert.False(tag.Enabled)
            Assert.False(h.Ctl(Of Button)("cmdWriteAST").Enabled)
        End Using
    End Sub
End Class
