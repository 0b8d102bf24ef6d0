Imports System.Runtime.InteropServices
Imports System.ComponentModel
''' <summary>
''' This class permit to enumerate all network resource available
''' </summary>
''' <remarks></remarks>
Module clsAPINetworkEnumeration
    Public Structure NETRESOURCE
        Public Scope As Int32
        Public ResourceType As Int32
        Public DisplayType As Int32
        Public Usage As Int32
        Public LocalName As String
        Public RemoteName As String
        Public Comment As String
        Public Provider As String
    End Structure

    ''' <summary>
    ''' Values passed to WNetOpenEnum and stored in NETRESOURCE are Int32; these constants are
    ''' narrowed on use.
    ''' </summary>
    Private Const RESOURCEDISPLAYTYPE_DOMAIN As Int64 = &H1
    Private Const RESOURCEDISPLAYTYPE_NETWORK As Int64 = &H6
    Private Const RESOURCE_GLOBALNET As Int64 = &H2
    Private Const RESOURCEUSAGE_CONTAINER As Int64 = &H2
    Private Const RESOURCETYPE_ANY As Int64 = &H0


    Private Const ERROR_NO_MORE_ITEMS As Long = 259


    ''' <summary>
    ''' The A entry points take ANSI strings, matching the default String marshaling of Declare.
    ''' </summary>
    Public Declare Function WNetOpenEnum Lib "mpr.dll" Alias "WNetOpenEnumA" _
     (ByVal dwScope As Int32, ByVal dwType As Int32, ByVal dwUsage As _
     Int32, ByRef lpNetResource As NETRESOURCE, ByRef lphEnum As Int32) As Int32

    Public Declare Function WNetEnumResource Lib "mpr.dll" _
     Alias "WNetEnumResourceA" (ByVal hEnum As Int32, _
     ByRef lpcCount As Int32, ByVal lpBuffer As Int32, _
     ByRef lpBufferSize As Int32) As Int32

    Public Declare Function WNetCloseEnum Lib "mpr.dll" (ByVal hEnum As Int32) As Int32


    ''' <summary>
    ''' These fields carry the path of the entry being read into the recursive calls, so one
    ''' enumeration must finish before another starts.
    ''' </summary>
    Private g_nEntryCount As Int32
    Private g_strProvidingContainer As String
    Private g_strProvider As String
    Private g_strLocalName As String
    ''' <summary>
    ''' Enumerate resources
    ''' </summary>
    ''' <param name="NetResource"></param>
    ''' <param name="nEnumDepth"></param>
    ''' <param name="dt"></param>
    ''' <param name="strProvider"></param>
    ''' <remarks></remarks>
    Public Sub EnumerateResources(ByRef NetResource As NETRESOURCE, ByVal nEnumDepth As Integer, ByRef dt As System.Data.DataTable, ByVal strProvider As String)
        ' Enumeration type can be a specific resource type, or any resource 
        Dim dwResult As Int32
        Dim hEnum As Int32
        Dim buff As IntPtr
        Dim pBuff As Int32
        Dim dwCount As Int32
        Dim dwBuffSize As Int32
        Dim nr As New NETRESOURCE
        Dim P As IntPtr
        Dim i As Int32
        Dim strResourceName As String = String.Empty
        Dim strDisplayType As String = String.Empty


        ' Start the enumeration.
        If NetResource.Equals(New NETRESOURCE) Then
            g_nEntryCount = 0
            g_strProvidingContainer = ""
            g_strProvider = ""
            g_strLocalName = ""
            ' A provider name presets the path as if two levels were already read, so rows get
            ' nType 2 and deeper.
            If (strProvider <> String.Empty) Then
                ' Start below the given provider.
                g_strProvidingContainer = "Microsoft Networks"
                g_strProvider = strProvider
                g_nEntryCount = 2
                With nr
                    .DisplayType = RESOURCEDISPLAYTYPE_DOMAIN
                    .Scope = RESOURCE_GLOBALNET
                    .ResourceType = RESOURCETYPE_ANY
                    .Usage = RESOURCEUSAGE_CONTAINER
                    .Provider = "Microsoft Networks"
                    .RemoteName = strProvider
                End With
                dwResult = WNetOpenEnum(RESOURCE_GLOBALNET, RESOURCETYPE_ANY, _
                    0, nr, hEnum)

            Else
                ' From the network root, only containers are listed.
                dwResult = WNetOpenEnum(RESOURCE_GLOBALNET, RESOURCETYPE_ANY, _
                    RESOURCEUSAGE_CONTAINER, Nothing, hEnum)
            End If
        Else
            ' A nested call opens the children of the entry just read by its caller.
            dwResult = WNetOpenEnum(RESOURCE_GLOBALNET, RESOURCETYPE_ANY, _
                    0, NetResource, hEnum)

        End If

        ' A failed open adds no rows for this level and returns without raising.
        If Not dwResult = 0 Then
            Dim e As New Win32Exception(dwResult)
            Return
        End If

        ' One 16384-byte buffer is reused for every batch and freed on both exits below.
        dwBuffSize = 16384
        buff = Marshal.AllocHGlobal(dwBuffSize)
        Do
            pBuff = buff.ToInt32
            ' Read the next group of entries.
            dwCount = -1 'read as many as possible
            dwResult = WNetEnumResource(hEnum, dwCount, pBuff, dwBuffSize)

            ' Any error other than no more items ends this level; rows already added stay in dt.
            If dwResult > 0 And Not dwResult = ERROR_NO_MORE_ITEMS Then
                Marshal.FreeHGlobal(buff)
                WNetCloseEnum(hEnum)

                Return
            End If

            For i = 1 To dwCount  'For each NETRESOURCE structure buffer.

                ' Copy first/next network resource data to
                ' .NET network resource structure.
                P = New IntPtr(pBuff)
                nr = Marshal.PtrToStructure(P, GetType(NETRESOURCE))
                ' Entries are laid out one after another, so the next one starts right after this
                ' one.
                pBuff = pBuff + Marshal.SizeOf(GetType(NETRESOURCE))    ' Calculate offset of next structure.

                ' Determine the level of the network resource in the tree.
                Select Case g_nEntryCount
                    Case 0
                        g_strProvidingContainer = nr.RemoteName
                        g_strProvider = ""
                        g_strLocalName = ""
                        strResourceName = ""
                        strDisplayType = ""
                    Case 1
                        g_strProvider = nr.RemoteName
                        g_strLocalName = ""
                        strResourceName = ""
                        strDisplayType = ""
                    Case 2
                        g_strLocalName = nr.RemoteName
                        strResourceName = ""
                        strDisplayType = ""
                    Case 3
                        strResourceName = nr.RemoteName
                        ' Disk (1) and print (2) shares get a label; other types are stored as their number.
                        Select Case CInt(nr.ResourceType)
                            Case 1 : strDisplayType = ("Disk")
                            Case 2 : strDisplayType = ("Print")
                            Case Else : strDisplayType = CStr(nr.ResourceType)

                        End Select

                End Select

                'add row
                Dim NewRow As DataRow = dt.NewRow()
                NewRow("nType") = g_nEntryCount
                NewRow("strContainer") = g_strProvidingContainer
                NewRow("strProvider") = g_strProvider
                ' The values go by column position, as in EnumNet (002): level, provider, domain, PC,
                ' share and type, whatever the column names say.
                NewRow("nDisplayType") = g_strLocalName
                NewRow("strDisplayType") = strResourceName
                NewRow("strLocalName") = strDisplayType
                dt.Rows.Add(NewRow)


                ' Recursively enumerate the next level
                If g_nEntryCount < nEnumDepth Then
                    ' Raised before the call and lowered after it, so later siblings are read at
                    ' the same depth.
                    g_nEntryCount = g_nEntryCount + 1
                    EnumerateResources(nr, nEnumDepth, dt, strProvider)
                    g_nEntryCount = g_nEntryCount - 1
                End If

            Next i
        Loop Until dwResult = ERROR_NO_MORE_ITEMS
        ' Call the WNetCloseEnum function to release the enum handle.
        Marshal.FreeHGlobal(buff)
        WNetCloseEnum(hEnum)
    End Sub

End Module
