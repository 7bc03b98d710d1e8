Imports QualeTra
Imports Xunit

''' <summary>
''' Builds process data images by hand and checks how each accessor of clsPD decodes or changes
''' them.
''' </summary>
Public Class ProcessDataTests

    <Fact>
    Public Sub InputIsBigEndianWithSignedTemperature()
        ' FF 38 reads as 65336, which is above Short.MaxValue, so 65536 is subtracted to give
        ' -200. Clear's FF FF stays 65535 because it is not treated as signed.
        Dim pd As New clsVariables.clsPD With {.ReadValues = {&H12, &H34, 0, 1, 1, 0, &HFF, &HFF, 0, 0, &HFF, &H38, 0}}
        Assert.Equal({&H1234, 1, 256, 65535, 0, -200},
                     {pd.TN_PDIn_Red, pd.TN_PDIn_Green, pd.TN_PDIn_Blue, pd.TN_PDIn_Clear, pd.TN_PDIn_IR, pd.TN_PDIn_Temp})
    End Sub

    <Fact>
    Public Sub EachBitOfByte12IsOneIndicator()
        ' Upper bound 12 makes 13 bytes, so index 12, the byte that Bit reads, exists.
        Dim pd As New clsVariables.clsPD With {.ReadValues = New Byte(12) {}}
        For n = 0 To 7
            pd.ReadValues(12) = CByte(1 << n)
            Dim bits = {pd.TN_PDIn_Color0, pd.TN_PDIn_Color1, pd.TN_PDIn_Color2, pd.TN_PDIn_Color3,
                        pd.TN_PDIn_ClearLimit, pd.TN_PDIn_IRLimit, pd.TN_PDIn_TemperatureLimit, pd.TN_PDIn_Pin2}
            For b = 0 To 7
                ' Setting only bit n of byte 12 turns on exactly the nth indicator and no other.
                Assert.Equal(b = n, bits(b))
            Next
        Next
    End Sub

    <Fact>
    Public Sub OutputPin2IsBit0Only()
        ' The upper bits start set, so the results show that setting and clearing Pin2 changes
        ' only bit 0: &HF0 becomes &HF1 and then &HF0 again.
        Dim pd As New clsVariables.clsPD With {.OutputValues = {&HF0}}
        pd.TN_PDOut_Pin2 = True
        Assert.Equal({CByte(&HF1)}, pd.OutputValues)
        Assert.True(pd.TN_PDOut_Pin2)
        pd.TN_PDOut_Pin2 = False
        Assert.Equal({CByte(&HF0)}, pd.OutputValues)
    End Sub
End Class
