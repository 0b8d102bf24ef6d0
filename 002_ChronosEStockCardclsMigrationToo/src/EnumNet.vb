' Walks the Windows network tree through the mpr.dll enumeration functions and adds one DataTable
' row for each resource it finds. GetEnunNet opens an enumeration for one container and reads
' batches of entries into an unmanaged buffer. It converts each entry to a NETRESOURCE and calls
' itself on that entry while the depth is below LevelLimit. The module-level fields nivo,
' gProvider, gDomain and gPC hold the current depth and the names of the ancestors across the
' recursive calls, so each row records its whole path. A walk starts when the caller passes an
' empty NETRESOURCE, which resets that shared state.
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Module EnumNet
    ''' <summary>
    ''' Sequential layout lets Marshal.PtrToStructure read entries straight from the buffer that
    ''' WNetEnumResource fills, so the field order has to match the native structure.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Structure NETRESOURCE
        Public dwScope As Integer
        Public dwType As Integer
        Public dwDisplayType As Integer
        Public dwUsage As Integer
        Public lpLocalName As String
        Public lpRemoteName As String
        Public lpComment As String
        Public lpProvider As String
    End Structure
    Declare Function WNetOpenEnum Lib "mpr.dll" Alias "WNetOpenEnumA" (ByVal dwScope As Integer, ByVal dwType As Integer, ByVal dwUsage As Integer, ByRef lpNetResource As NETRESOURCE, ByRef lphEnum As Integer) As Integer
    ''' <summary>
    ''' lpBuffer is taken as a plain Integer address, so the caller passes the unmanaged buffer
    ''' pointer as a number.
    ''' </summary>
    Declare Function WNetEnumResource Lib "mpr.dll" Alias "WNetEnumResourceA" (ByVal hEnum As Integer, ByRef lpcCount As Integer, ByVal lpBuffer As Integer, ByRef lpBufferSize As Integer) As Integer
    Declare Function WNetCloseEnum Lib "mpr.dll" (ByVal hEnum As Integer) As Integer

    Private Const RESOURCEDISPLAYTYPE_DOMAIN As Long = &H1      '/*  Enumeration is domain-oriented     */
    Private Const RESOURCEDISPLAYTYPE_NETWORK As Long = &H6
    Private Const RESOURCE_GLOBALNET As Long = &H2&
    Private Const RESOURCEUSAGE_CONTAINER = &H2&

    Private Const RESOURCETYPE_ANY = &H0&
    Private Const ERROR_NO_MORE_ITEMS = 259&

    ' Function returns list of networks in *.UniversalNamingFormat (UNC) (i.e. \\PCName\Resource)
    ' if 'StartDom' is empty returns names of all PCs in Domain(s) (including path Domain\PCName)


    Dim gProvider, gDomain, gPC As String
    ''' <summary>
    ''' Current depth of the walk: 0 is provider, 1 is domain, 2 is PC and 3 is share. It goes up
    ''' before each recursive call and back down after it.
    ''' </summary>
    Dim nivo As Integer
    Sub GetEnunNet(ByRef Net As NETRESOURCE, ByVal LevelLimit As Integer, ByRef dt As DataTable, ByVal StartDom As String)
        Dim hEnum As Integer    ' Environment handle returned by WNetOpenEnum
        Dim cb As Integer, pEnum As IntPtr
        Dim cEntries As Integer ' Number of entries to enumerate, -1 is unlimited
        Dim idx As Integer
        Dim nrs As NETRESOURCE
        Dim r As Integer
        Dim nr As DataRow
        Dim Resource, RType As String
        Dim Tmp As Win32Exception
        nrs = Nothing
        Resource = String.Empty
        RType = String.Empty

        ' An all-default NETRESOURCE marks the top-level call. With a StartDom the walk opens
        ' inside that domain at depth 2, so the first entries it reads are recorded as PCs.
        If Net.Equals(New NETRESOURCE) Then
            nivo = 0
            gProvider = ""
            gDomain = ""
            gPC = ""
            If StartDom <> "" Then
                gProvider = "Microsoft Windows Network"

                gDomain = StartDom
                nivo = 2

                nrs.dwDisplayType = RESOURCEDISPLAYTYPE_DOMAIN
                nrs.dwScope = RESOURCE_GLOBALNET
                nrs.dwType = RESOURCETYPE_ANY
                nrs.dwUsage = RESOURCEUSAGE_CONTAINER
                nrs.lpProvider = "Microsoft Windows Network"
                nrs.lpRemoteName = StartDom
                r = WNetOpenEnum(RESOURCE_GLOBALNET, RESOURCETYPE_ANY, 0, nrs, hEnum)

            Else

                ' With no StartDom, depth stays 0, so the first entries returned are recorded as
                ' providers.
                r = WNetOpenEnum(RESOURCE_GLOBALNET, RESOURCETYPE_ANY, RESOURCEUSAGE_CONTAINER, nrs, hEnum)
            End If
        Else
            ' Recursive call: this enumerates the children of the container entry that the parent
            ' level passed in.
            r = WNetOpenEnum(RESOURCE_GLOBALNET, RESOURCETYPE_ANY, 0, Net, hEnum)
        End If
        ' If the open fails, the sub adds no rows and ends only this branch, so the rest of the
        ' walk goes on.
        If r <> 0 Then
            Tmp = New System.ComponentModel.Win32Exception(r)

            Exit Sub
        End If

        ' One 16 KB buffer is reused for every batch. cb is passed ByRef to the enumeration call.
        cb = 16384
        pEnum = Marshal.AllocHGlobal(cb)

        Do
            Dim p As Integer = pEnum.ToInt32()
            ' On return, cEntries holds the number of entries actually written, and that count
            ' drives the For loop below.
            cEntries = -1   ' If this is set to a number, must decrement by one during the following loop.
            r = WNetEnumResource(hEnum, cEntries, p, cb)
            ' Any error other than ERROR_NO_MORE_ITEMS releases the buffer and the handle before
            ' leaving. Rows from earlier batches stay in the table.
            If r > 0 And r <> ERROR_NO_MORE_ITEMS Then
                Marshal.FreeHGlobal(pEnum)
                WNetCloseEnum(hEnum)
                Exit Sub

            End If

            For idx = 1 To cEntries
                Dim ptr As New IntPtr(p)
                ' Entries sit back to back at the start of the buffer. In a 32-bit process each
                ' one is 4 Integers plus 4 string pointers, which is 32 bytes, so the third entry
                ' starts at p+64.
                nrs = Marshal.PtrToStructure(ptr, GetType(NETRESOURCE))
                p += Marshal.SizeOf(GetType(NETRESOURCE))

                ' The depth decides which part of the path this entry's name fills. Every deeper
                ' part is cleared, so a row never keeps a name from an earlier sibling branch.
                Select Case nivo
                    Case 0
                        gProvider = nrs.lpRemoteName
                        gDomain = ""
                        gPC = ""
                        Resource = ""
                        RType = ""

                    Case 1
                        gDomain = nrs.lpRemoteName
                        gPC = ""
                        Resource = ""
                        RType = ""
                    Case 2
                        gPC = nrs.lpRemoteName
                        Resource = ""
                        RType = ""
                    Case 3
                        Resource = nrs.lpRemoteName
                        ' A dwType of 1 is stored as Disk and 2 as Print. Any other value is
                        ' stored as its number.
                        Select Case nrs.dwType
                            Case 1
                                RType = "Disk"
                            Case 2
                                RType = "Print"
                            Case Else
                                RType = nrs.dwType
                        End Select
                End Select

                ' For example, a PC row at depth 2 has Provider, DomainName and PCName filled in,
                ' while Resource and RType are empty.
                nr = dt.NewRow
                nr("LevelNum") = nivo

                nr("Provider") = gProvider
                nr("DomainName") = gDomain
                nr("PCName") = gPC
                nr("Resource") = Resource
                nr("RType") = RType

                dt.Rows.Add(nr)


                ' The walk opens an entry only while the depth is below LevelLimit. With a limit
                ' of 2, rows at depths 0 to 2 are added, but PCs are not opened.
                If (nivo < LevelLimit) Then

                    nivo = nivo + 1

                    GetEnunNet(nrs, LevelLimit, dt, StartDom)

                    ' Restoring the depth makes the remaining entries in this batch record at the
                    ' same level.
                    nivo = nivo - 1

                End If
            Next
        Loop While r <> ERROR_NO_MORE_ITEMS
        ' Runs once the last batch has reported ERROR_NO_MORE_ITEMS.
        Marshal.FreeHGlobal(pEnum)
        WNetCloseEnum(hEnum)
    End Sub
End Module
