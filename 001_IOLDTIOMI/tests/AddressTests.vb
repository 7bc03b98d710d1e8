Imports IOLDT_IOMI
Imports IOLDT_IOMI.iIOMI.clsAddress
Imports Xunit

''' <summary>
''' Each test builds addresses from text, then checks the parsed levels and port, the text forms and
''' the ordering that Compare reports.
''' </summary>
Public Class AddressTests
    ''' <summary>
    ''' Fails the calling test at once if SetAddr returns False, so every address built here is
    ''' known to have parsed.
    ''' </summary>
    Private Shared Function Addr(text As String) As iIOMI.clsAddress
        Dim a As New iIOMI.clsAddress
        Assert.True(a.SetAddr(text))
        Return a
    End Function

    <Fact>
    Public Sub ParsesWritesCopiesAndCompares()
        Dim a = Addr("(2|447|0|0 Port=3)")
        Assert.Equal(New UInt32() {2, 447, 0, 0}, a.NodeLevel)
        Assert.Equal(CByte(3), a.Port)
        Assert.Equal("(2|447|0|0 Port=3)", a.ToString)
        Assert.Equal("2|447|0|0", a.ToString_NodeLevel)
        ' The test expects MaxLevel 1 for levels 2|447|0|0; the test further down expects 2 for
        ' levels 1|2|3|0.
        Assert.Equal(1, a.MaxLevel)

        ' Changing the copy's first level leaves a at 2, so Copy does not share its NodeLevel
        ' array with the source.
        Dim c = a.Copy()
        c.NodeLevel(0) = 9
        Assert.Equal(2UI, a.NodeLevel(0))
        ' PortAddress(5) returns an address with port 5 and leaves a's own port at 3.
        Dim p = a.PortAddress(5)
        Assert.Equal("(2|447|0|0 Port=5)", p.ToString)
        Assert.Equal(CByte(3), a.Port)

        ' a is less than b because 447 is below 500 at the second level, even though a's port 3 is
        ' above b's port 1.
        Dim b = Addr("(2|500|0|0 Port=1)")
        Assert.True(a.Compare(b, eCompare.LT))
        Assert.False(a.Compare(b, eCompare.GOET))
    End Sub

    ''' <summary>
    ''' The second column is the text of the address after the failed call: "(1||2)" keeps the 1 it
    ''' read before the empty level, while five levels leave all levels zero.
    ''' </summary>
    <Theory>
    <InlineData("", "(0|0|0|0 Port=0)")>
    <InlineData("(", "(0|0|0|0 Port=0)")>
    <InlineData("(1||2)", "(1|0|0|0 Port=0)")>
    <InlineData("(1|2|3|4|5 Port=1)", "(0|0|0|0 Port=0)")>
    Public Sub SetAddrFailsOn(text As String, left As String)
        ' A fresh address, so whatever ToString shows after the call comes only from this failed
        ' SetAddr.
        Dim a As New iIOMI.clsAddress
        Assert.False(a.SetAddr(text))
        Assert.Equal(left, a.ToString)
    End Sub

    <Fact>
    Public Sub SetAddrWithoutPortKeepsPortAll()
        Dim a = Addr("(1|2|3|4)")
        ' The text without a port still parses, but reads back with its fourth level and its port
        ' as 0.
        Assert.Equal("(1|2|3|0 Port=0)", a.ToString)
        Assert.Equal(2, a.MaxLevel)
    End Sub

    ''' <summary>
    ''' The first level that differs decides. In row 2, 1 is below 2. In row 3, 2 is above 1. In row
    ''' 5, level 4 is above 3, so a is greater despite port 1 against 9.
    ''' </summary>
    <Theory>
    <InlineData("(1|2|3|4 Port=1)", True, False, False)>
    <InlineData("(2|2|3|4 Port=1)", False, True, False)>
    <InlineData("(1|1|3|4 Port=1)", False, False, True)>
    <InlineData("(1|2|4|4 Port=1)", False, True, False)>
    <InlineData("(1|2|3|3 Port=9)", False, False, True)>
    Public Sub CompareAgainst1234(text As String, eq As Boolean, lt As Boolean, gt As Boolean)
        Dim a = Addr("(1|2|3|4 Port=1)")
        Dim b = Addr(text)
        Assert.Equal(eq, a.Compare(b, eCompare.EQ))
        Assert.Equal(lt, a.Compare(b, eCompare.LT))
        Assert.Equal(gt, a.Compare(b, eCompare.GT))
        ' The two inclusive codes are expected to equal EQ combined with LT, and EQ combined with
        ' GT.
        Assert.Equal(eq Or lt, a.Compare(b, eCompare.LOET))
        Assert.Equal(eq Or gt, a.Compare(b, eCompare.GOET))
    End Sub

    <Fact>
    Public Sub CompareThrowsOnUnknownCode()
        Dim a As New iIOMI.clsAddress
        ' Seven matches none of the five codes used above; Assert.Throws requires the thrown type
        ' to be exactly Exception, not a subclass.
        Assert.Throws(Of Exception)(Function() a.Compare(New iIOMI.clsAddress, CType(7, eCompare)))
    End Sub
End Class
