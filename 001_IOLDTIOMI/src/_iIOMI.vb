''' <summary>
''' Contract a communication module implements for variable access. The nested types carry topology,
''' identification, network and address data.
''' </summary>
Public Interface iIOMI


    Class clsDllRevisionInfo
        Public VendorName As String = ""
        Public VendorURL As String = ""
        Public ReleaseDate As String = "2000-01-01"
        Public Copyright As String = ""
        Public Revision As String = ""
    End Class

    Enum eMGUIRevision
        V10 = &H10
    End Enum

    Class clsMasterInfo
        Public VendorId As UInt32 = 0
        Public MasterId As UInt32 = 0
        Public MasterType As eMasterType
        Public MasterFeature1 As eMasterFeature1
        Public MasterFeature2 As Byte = 0 'reserved
        Public PortTypes() As ePortType = {}
    End Class

    ''' <summary>
    ''' Transport bits can be combined. SMI_PROT_CONF_LEN_SUPPORTED has its own high bit, so it can
    ''' be OR'ed with them.
    ''' </summary>
    <Flags()>
    Enum eProtocols As UInt32
        SMI_PROT_UDP = &H1
        SMI_PROT_TCP = &H2
        SMI_PROT_PN = &H4
        SMI_PROT_USB = &H8
        SMI_PROT_IOTCORE = &H10
        SMI_PROT_EIP = &H20
        SMI_PROT_ETHERCAT = &H40
        'Meta information for compatibility
        SMI_PROT_CONF_LEN_SUPPORTED = &H40000000 'UIA_PCO_NODES Supported
    End Enum

    <Flags()>
    Enum eModuleType As Byte
        SMI_TYPE_MODULE = &H1
        SMI_TYPE_CM = &H2
        SMI_TYPE_IOLM = &H4
        SMI_TYPE_PORT = &H8
    End Enum

    Enum eIdentificationType
        SMI_IDENTTYPE_NON = &H0
        SMI_IDENTTYPE_IOL = &H1
    End Enum

    Enum eMasterType
        SMI_MASTER_TYPE_UNSPECIFIC = &H0
        SMI_MASTER_TYPE_IOLINK_V11 = &H2
        SMI_MASTER_TYPE_FS = &H3
        SMI_MASTER_TYPE_WIRELESS = &H4
    End Enum

    Enum eMasterFeature1
        SMI_FEATURE_BATCH_WRITE = &H1
        SMI_FEATURE_BATCH_READ = &H2
        SMI_FEATURE_POWERONOFF = &H4
    End Enum

    Enum ePortType
        SMI_PORT_TYPE_CLASS_A = 0
        SMI_PORT_TYPE_CLASS_A_POWER = 1
        SMI_PORT_TYPE_CLASS_B = 2
        SMI_PORT_TYPE_FS_NO_OSSD = 3
        SMI_PORT_TYPE_FS_CLASS_B = 5
        SMI_PORT_TYPE_W = 6
    End Enum

    Class clsModuleIdentification
        Public ModuleType As eModuleType = eModuleType.SMI_TYPE_MODULE
        Public IdentificationType As eIdentificationType = eIdentificationType.SMI_IDENTTYPE_IOL
        Public VendorId As UInt32 = 0
        Public DeviceId As UInt32 = 0
        Public AdditionalID As UInt32 = 0
        Public SupportedProtocols As eProtocols = eProtocols.SMI_PROT_TCP
    End Class

    Class clsNetworkInfo
        ''' <summary>
        ''' Six bytes, indexes 0 to 5.
        ''' </summary>
        Public MacAddress(5) As Byte
        Public IPAddress As UInt32 = 0
        Public NetworkMask As UInt32 = 0
        Public IPAddressMode As eIPAddressMode = eIPAddressMode.IP_ADR_MODE_RW
        Public StationName As String = ""
    End Class

    Enum eIPAddressMode
        IP_ADR_MODE_RW = &H1
        IP_ADR_MODE_MASK = &H2
        IP_ADR_MODE_DHCP = &H4
        IP_ADR_MODE_DHCP_SET = &H8
        IP_ADR_MODE_NAME_RW = &H10
        IP_ADR_MODE_NAME_RO = &H20
    End Enum

    Class clsPlantInformation
        Public FunctionTag As String = ""
        Public LocationTag As String = ""
    End Class

    Class clsRevisionInfo
        Public SW_Revision As String = ""
        Public HW_Revision As String = ""
    End Class

    Class clsModuleInfo
        Public ModuleIdentification As New clsModuleIdentification
        Public NetworkInfo As New clsNetworkInfo
        Public PlantInfo As New clsPlantInformation
        Public RevisionInfo As New clsRevisionInfo
    End Class

    Enum eCommState
        nc = 0
        connected = 2
    End Enum

    ''' <summary>
    ''' Address of a topology node: four node levels plus a port. All levels 0 with port
    ''' SMI_PORT_ALL is the root.
    ''' </summary>
    Class clsAddress
        Public Const SMI_PORT_ALL As Byte = 0
        Public NodeLevel() As UInt32 = New UInt32(3) {}
        Public Port As Byte = 0
        Public TextAddress As String = ""

        ''' <summary>
        ''' Every SetAddr call starts from this state, and most failed parses return to it.
        ''' </summary>
        Public Sub SetRoot()
            For a = 0 To 3
                Me.NodeLevel(a) = 0
            Next
            Me.Port = SMI_PORT_ALL
            Me.TextAddress = ""
        End Sub

        ''' <summary>
        ''' Parses the form ToString writes. For example, "(2|447|0|0 Port=3)" gives levels 2, 447,
        ''' 0, 0 and port 3. Levels are split on '|' or a space and read with Val. TextAddress is
        ''' not set.
        ''' </summary>
        Public Function SetAddr(ByVal str As String) As Boolean
            SetRoot()

            ' An empty string fails and leaves the root address.
            If str = "" Then Return False

            Dim levelIndex As Integer
            levelIndex = 0

            For a = 0 To str.Length - 1
                ' A leading '(' is dropped, while a lone "(" fails.
                If Mid(str, a + 1, 1) = "(" Then
                    If str.Length > 1 Then
                        str = Mid(str, 2)
                        GoTo cont
                    Else
                        SetRoot()
                        Return False
                    End If
                End If

                ' A separator after the first character ends one level, and Val reads the number
                ' in front of it.
                If InStr(str, "|") > 1 Or InStr(str, " ") > 1 Then
                    ' A fifth level fails and leaves the root address.
                    If levelIndex = 4 Then
                        SetRoot()
                        Return False
                    End If
                    Me.NodeLevel(levelIndex) = Val(str)
                    If InStr(str, "|") > 1 Then
                        str = Mid(str, InStr(str, "|") + 1)
                    ElseIf InStr(str, " ") > 1 Then
                        str = Mid(str, InStr(str, " ") + 1)
                    End If

                    levelIndex = levelIndex + 1

                    GoTo cont
                End If

                ' The text after "Port=" is read with Val, so the closing ')' is ignored.
                If str.Contains("Port=") Then
                    Me.Port = Val(Mid(str, InStr(str, "Port=") + 5))
                    Exit For
                End If

                ' A leading '|' or space fails, and levels parsed before it stay set.
                If str.Contains("|") Or str.Contains(" ") Then
                    Return False
                End If
                ' A remainder with no separator and no "Port=" ends parsing with True and leaves
                ' the port at SMI_PORT_ALL.
                Exit For

cont:
            Next

            Return True
        End Function

        Public Sub New()
            SetRoot()
        End Sub

        ''' <summary>
        ''' Copies each level into the new instance's own NodeLevel array, so changing the copy does
        ''' not touch this address.
        ''' </summary>
        Public Function Copy() As clsAddress

            Copy = New clsAddress
            Copy.NodeLevel(0) = NodeLevel(0)
            Copy.NodeLevel(1) = NodeLevel(1)
            Copy.NodeLevel(2) = NodeLevel(2)
            Copy.NodeLevel(3) = NodeLevel(3)
            Copy.Port = Port
            Copy.TextAddress = TextAddress

        End Function

        ''' <summary>
        ''' Returns the same node with another port, and this address is unchanged.
        ''' </summary>
        Public Function PortAddress(Port As Byte) As clsAddress
            PortAddress = Copy()
            PortAddress.Port = Port
        End Function

        ''' <summary>
        ''' The output parses back with SetAddr but leaves out TextAddress. Levels 2, 447, 0, 0 with
        ''' port 3 give "(2|447|0|0 Port=3)".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "(" & CStr(NodeLevel(0)) & "|" & CStr(NodeLevel(1)) & "|" & CStr(NodeLevel(2)) & "|" & CStr(NodeLevel(3)) & " Port=" & CStr(Port) & ")"
        End Function

        ''' <summary>
        ''' returns string in the form "2|447|0|0"
        ''' </summary>
        ''' <returns></returns>
        Public Function ToString_NodeLevel() As String
            Return CStr(NodeLevel(0)) & "|" & CStr(NodeLevel(1)) & "|" & CStr(NodeLevel(2)) & "|" & CStr(NodeLevel(3))
        End Function

        ''' <summary>
        ''' Index of the deepest nonzero level, or -1 for the root. Levels 2, 447, 0, 0 give 1. Zero
        ''' levels below a nonzero one are not checked.
        ''' </summary>
        Public Function MaxLevel() As Integer

            If NodeLevel(3) <> 0 Then Return 3

            If NodeLevel(2) <> 0 Then Return 2

            If NodeLevel(1) <> 0 Then Return 1

            If NodeLevel(0) <> 0 Then Return 0

            Return -1 ' all node levels are 0

        End Function

        Public Enum eCompare
            EQ
            GT
            LT
            GOET
            LOET
        End Enum

        ''' <summary>
        ''' Orders addresses by NodeLevel from level 0 onward, and the first difference decides.
        ''' Port and TextAddress are ignored. (2|447|0|0) against (2|500|0|0) is LT, decided at
        ''' level 1.
        ''' </summary>
        Public Function Compare(ByRef Addr As IOLDT_IOMI.iIOMI.clsAddress, code As eCompare) As Boolean
            Dim eq As Boolean = False
            Dim gr As Boolean = False
            Dim sm As Boolean = False

            For i As Integer = 0 To 3
                If Me.NodeLevel(i) > Addr.NodeLevel(i) Then
                    gr = True
                    eq = False
                    Exit For
                ElseIf Me.NodeLevel(i) < Addr.NodeLevel(i) Then
                    sm = True
                    eq = False
                    Exit For
                Else
                    eq = True
                End If
            Next

            Select Case code
                Case eCompare.EQ
                    Return eq

                Case eCompare.GOET
                    Return eq Or gr

                Case eCompare.GT
                    Return gr

                Case eCompare.LOET
                    Return eq Or sm

                Case eCompare.LT
                    Return sm
                Case Else
                    ' Only the five eCompare values are accepted.
                    Throw New Exception("iIOMI.Compare wrong parameter ""code""")
            End Select

        End Function


    End Class

    Class clsConfigCheck
        Public State As eConfigCheckState = eConfigCheckState.unknown
        ''' <summary>
        ''' Until a check runs, the state is unknown and the result is unspecific from an unknown
        ''' instance.
        ''' </summary>
        Public SMIResult As New clsSMIResult(clsSMIResult.eCode.SMI_RESULT_UNSPECIFIC, clsSMIResult.eInstance.SMI_INST_UNKNOWN)

        Public Enum eConfigCheckState
            ok = 0
            lastDownloadFailed = 1
            unknown = 2
        End Enum
    End Class

    ''' <summary>
    ''' Describes one variable: the address it belongs to, its index and how it may be accessed. Its
    ''' content is held per subindex in clsVariableContent.
    ''' </summary>
    Class clsVariable
        ''' <summary>
        ''' address of the interface to which the variable belongs
        ''' </summary>
        ''' <remarks></remarks>
        Public address As New clsAddress

        ''' <summary>
        ''' index of variable
        ''' </summary>
        ''' <remarks></remarks>
        Public index As UInt16 = Nothing

        Public complexDataType As Boolean = False

        ''' <summary>
        ''' variable can be read, written or both
        ''' </summary>
        ''' <remarks></remarks>
        Public AccessRights As eAccessRights = eAccessRights.RW

        ''' <summary>
        ''' ItemList for specifying possible data values
        ''' </summary>
        ''' <remarks></remarks>
        Public itemList() As Byte = New Byte() {}

        ''' <summary>
        ''' variable is fixed, no subindexes or new items may be created
        ''' </summary>
        ''' <remarks></remarks>
        Public fixed As Boolean = False

        ''' <summary>
        ''' Stores varAddress itself rather than a copy, so later changes to that object show here.
        ''' A missing item list becomes an empty array, so this constructor never leaves itemList as
        ''' Nothing.
        ''' </summary>
        Public Sub New(varAddress As clsAddress, varIndex As UInt16, varAccessrights As eAccessRights, varFixed As Boolean, varComplexDataType As Boolean, Optional varItemList() As Byte = Nothing)
            Me.address = varAddress
            Me.index = varIndex
            Me.AccessRights = varAccessrights
            Me.fixed = varFixed
            Me.complexDataType = varComplexDataType
            If Microsoft.VisualBasic.IsNothing(varItemList) Then
                varItemList = New Byte() {}
            End If
            Me.itemList = varItemList
        End Sub
    End Class

    ''' <summary>
    ''' These are distinct codes, not combinable flags: RO is 0, RW is 1 and WO is 2.
    ''' </summary>
    Enum eAccessRights
        RO = &H0
        RW = &B1
        WO = &B10
    End Enum

    Class clsVariableContent
        Public subindex As Byte = 0
        Public data() As Byte = {}
        Public state As e_VariableState = e_VariableState.empty

        Public Function copy() As clsVariableContent
            ' The new object shares the data array, and only subindex and state are separate
            ' values.
            Return New clsVariableContent With {.subindex = Me.subindex, .data = Me.data, .state = Me.state}
        End Function
    End Class

    Enum e_VariableState
        empty   ' when the object was created but contains no data
        database
        master
        readerror
        writeerror
        changed   ' when the content has been changed but not yet downloaded to the DB

    End Enum

    Class clsPortConfig
        Public IolinkMode As eIolinkMode = eIolinkMode.nc
        Public VendorId As UInt16 = 0
        Public DeviceId As UInt32 = 0
        Public IQBehavior As eIQBehavior = eIQBehavior.SMI_IQ_NOT_SUPPORTED
        Public CycleTime As Byte = 0
        Public RevisionId As eIOLRevision = eIOLRevision.V11
        Public InputLength As Byte = 0
        Public OutputLength As Byte = 0
        Public ConfiguredInputLength As Byte = 0
        Public ConfiguredOutputLength As Byte = 0
    End Class
    Enum eIolinkMode
        No_Check = &H0 'Disables IO-Link Checks. 
        Backup_Restore = &H1 'Revision 1.1, 230 Bytes total, 230 Bytes out (Master > Device), Path selection, Lock OFF
        Restore = &H2 'Revision 1.1, 230 Bytes total, 0 Bytes out (Master > Device), Path selection, Lock ON, Device Type = Device Original Type
        Compatible_11 = &H3 'Revision 1.1, 0 Bytes total, 0 Bytes out (Master > Device), No Path selection, Lock ON
        Compatible_10 = &H4 'Revision 1.0, 0 Bytes total, 0 Bytes out (Master > Device), No Path selection, Lock ON 
        nc = &HA
        DIn = &HB
        DOut = &H14
        Faulty = &HFE 'Faulty Device 
        Custom = &HFF 'Custom Port Configuration
    End Enum

    Enum eIQBehavior
        SMI_IQ_NOT_SUPPORTED = &H0
        SMI_IQ_DIGITAL_INPUT = &H1
        SMI_IQ_DIGITAL_OUTPUT = &H2
        SMI_IQ_POWER = &H5
    End Enum
    Enum eIOLRevision
        V10 = &H10
        V11 = &H11
    End Enum
    Enum eIOMIError
        ok = 0
        moduleDoesNotExist = 1
        variableDoesNotExist = 2
        itemDoesNotExist = 3
        timeout = 4
        conflict = 5
        internalError = 100
    End Enum

    Enum eConfigError
        ok = 0
        editRequired = 1
        notApplicable = 2
    End Enum

    Class clsTopologyEntry
        ''' <summary>
        ''' SMIAddress has no default and is Nothing until assigned.
        ''' </summary>
        Public SMIAddress As clsAddress
        ''' <summary>
        ''' Nothing on an enum field is 0, so no type flag is set until assigned.
        ''' </summary>
        Public ModuleType As eModuleType = Nothing
        Public ModuleInfo As clsModuleInfo = Nothing
        Public MasterInfo As clsMasterInfo = Nothing
        Public PortConfig As clsPortConfig = Nothing
        Public selected As Boolean = False
    End Class

    Class clsConfiguration
        Public IOLMfile As String = ""

        ''' <summary>
        ''' If the configuration is fixed, no master or port can be added or deleted, and items cannot be added to/deleted from variables.
        ''' This should be enforced on the UI level.
        ''' </summary>
        ''' <remarks></remarks>
        Public fixedConfiguration As Boolean ' true: no master can be added/removed, variables have a fixed number of items
        ''' <summary>
        ''' This is Nothing until assigned, so check it before iterating.
        ''' </summary>
        Public Topology() As clsTopologyEntry
        Public ConfigCheck As New clsConfigCheck
    End Class

    ''' <summary>
    ''' reads data from one of the modules selected by the given address. 
    ''' Only one of the items of the variable may be addressed in one call. 
    ''' If multiple items should be read (and they are available in the instance) then this should be done by issuing multiple reads. 
    ''' If at least one module along the selected address does not exist then this function must return SIF_NOT_AVAILABLE. 
    ''' </summary>
    ''' <param name="var"></param>
    ''' <param name="subindex"></param>
    ''' <returns>
    ''' If the module exists but the item does not, then SIF_RESULT_VARIABLE_DOES_NOT_EXIST must be returned. 
    ''' If no response is received from the physical level due timeouts or framing errors then SIF_RESULT_TIMEOUT must be returned.
    ''' </returns>
    ''' <remarks>
    ''' Returns a list of  the contents of a variable. Looks into the local
    ''' database or the interface variable view depending on the implementation.
    ''' </remarks>
    Function ReadVariable(ByRef var As IOLDT_IOMI.iIOMI.clsVariable, subindex As Byte, ByRef content As clsVariableContent) As eIOMIError

    ''' <summary>
    ''' Writes data to one of the modules selected by the given address.
    ''' The same restrictions as in sif_read apply.
    ''' If the module does not exist or the connection to the module is lost (such as if the wire is cut) then this function
    ''' must return SIF_NOT_AVAILABLE (see below).
    ''' If no response is received from the physical
    ''' level due timeouts or framing errors then SIF_RESULT_TIMEOUT must
    ''' be returned.
    ''' </summary>
    ''' <param name="var"></param>
    ''' <param name="subindex"></param>
    ''' <param name="content"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function WriteVariable(ByRef var As IOLDT_IOMI.iIOMI.clsVariable, subindex As Byte, ByRef content As IOLDT_IOMI.iIOMI.clsVariableContent) As IOLDT_IOMI.iIOMI.eIOMIError

    ''' <summary>
    ''' creates a variable at the given address with the given access rights.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function CreateVariable(ByRef var As IOLDT_IOMI.iIOMI.clsVariable) As IOLDT_IOMI.iIOMI.eIOMIError

    ''' <summary>
    ''' removes a variable from the system. This will result in an error in the data differentiator. From now on the DD may 
    ''' not access the item anymore. 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function RemoveVariable(ByRef var As IOLDT_IOMI.iIOMI.clsVariable) As IOLDT_IOMI.iIOMI.eIOMIError

    ''' <summary>
    ''' This function returns the number of variables known by the dll;
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ReadVarListLength() As Integer

    ''' <summary>
    ''' Reads an entry of the variable list. If listIndex exceeds the length returns nothing
    ''' </summary>
    ''' <param name="listIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ReadVarListEntry(listIndex As Integer) As clsVariable


    ''' <summary>
    ''' Removes an entry from the variable list. If an entry exists in the database it is also removed.
    ''' </summary>
    ''' <param name="listIndex"></param>
    ''' <returns>OK or variableDoesNotExist</returns>
    ''' <remarks></remarks>
    Function RemoveVarListEntry(listIndex As Integer) As eIOMIError

End Interface

''' <summary>
''' Identification a module exposes: interface revision, supported masters, module revision data and
''' its user control.
''' </summary>
Public Interface iIOMI_ID

    ReadOnly Property InterfaceRevision As iIOMI.eMGUIRevision

    ReadOnly Property SupportedMasters As iIOMI.clsModuleInfo()

    ReadOnly Property DllRevisionInfo As iIOMI.clsDllRevisionInfo

    ''' <summary>
    ''' The control returned here must override each clsUcIOMI member the host calls, because the
    ''' base versions throw.
    ''' </summary>
    ReadOnly Property ucIOMI As clsUcIOMI

End Interface
