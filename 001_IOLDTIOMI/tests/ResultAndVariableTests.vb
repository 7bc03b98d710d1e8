Imports IOLDT_IOMI
Imports IOLDT_IOMI.clsSMIResult
Imports Xunit

''' <summary>
''' Tests how a result code is split into its parts, and which clsVariable and clsVariableContent
''' fields are shared rather than copied.
''' </summary>
Public Class ResultAndVariableTests
    <Fact>
    Public Sub DecodesModuleResult()
        ' In &H18011, the low 16 bits &H8011 give SMI_RESULT_IDX_NOTAVAIL and the bits from 16 up,
        ' here 1, give SMI_INST_IOLMPORT.
        Dim r As New clsSMIResult(&H18011UI)
        Assert.Equal(eCode.SMI_RESULT_IDX_NOTAVAIL, r.Result)
        Assert.Equal(eInstance.SMI_INST_IOLMPORT, r.Instance)

        Dim named As New clsSMIResult(eCode.SMI_RESULT_TIMEOUT, eInstance.SMI_INST_DLL)
        Assert.Equal(eCode.SMI_RESULT_TIMEOUT, named.Result)
        Assert.Equal(eInstance.SMI_INST_DLL, named.Instance)
        ' A code given as a raw UShort is kept unchanged, even when it is none of the named codes.
        Dim raw As New clsSMIResult(CUShort(&H1234), eInstance.SMI_INST_DEVICE)
        Assert.Equal(&H1234, CInt(raw.Result))
    End Sub

    ''' <summary>
    ''' Instance values 3 and 8 pass through unchanged, while 9 turns into &amp;HFF.
    ''' </summary>
    <Theory>
    <InlineData(&H30000UI, 3)>
    <InlineData(&H80000UI, 8)>
    <InlineData(&H90000UI, &HFF)>
    Public Sub InstanceAboveEightIsUnknown(dllresult As UInt32, instance As Integer)
        Assert.Equal(instance, CInt(New clsSMIResult(dllresult).Instance))
    End Sub

    <Fact>
    Public Sub VariableKeepsAddressAndContentCopySharesData()
        Dim a As New iIOMI.clsAddress
        Dim v As New iIOMI.clsVariable(a, 24, iIOMI.eAccessRights.RW, False, False)
        Assert.Empty(v.itemList)
        ' The variable holds the very address object passed in, so a later change to a shows
        ' through v.address.
        a.Port = 4
        Assert.Same(a, v.address)

        Dim c As New iIOMI.clsVariableContent With {.subindex = 1, .data = {1, 2}, .state = iIOMI.e_VariableState.master}
        Dim d = c.copy()
        d.subindex = 2
        d.state = iIOMI.e_VariableState.changed
        ' copy shares the data array with the original, while subindex and state are separate
        ' fields that keep their own values.
        Assert.Same(c.data, d.data)
        Assert.Equal(CByte(1), c.subindex)
        Assert.Equal(iIOMI.e_VariableState.master, c.state)
    End Sub
End Class
