' Loads the main form: company and licence details, component setup, the user's saved
' navigation-pane layout, menu privileges and tree styling, and then a background thread.
' WriteNaviCfg and ReadNavCfg share one XML file per user, built from m_UserPath,
' Settings.ProgramFolder and the user ID. That file holds the pane width, a height code for the
' maximum visible group count, the first expanded group and the pane visibility of seven groups.
' ReadNavCfg reads these values back by child position, so the two methods must agree on element
' order and height codes. A button handler opens the column customization form for the grid shown
' in the selected main tab, using read-only aliases over designer controls.
Imports DevExpress.XtraTab
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors

Imports System.IO
Imports System.Threading
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraNavBar.ViewInfo
Imports System.Text
Imports System.Xml

Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Custom Form"
    ''' <summary>
    ''' Read-only aliases over designer controls and tab pages. cmdSaveLayout_Click compares the
    ''' selected tab page to these by reference, so each one must return the instance the tab
    ''' control actually holds.
    ''' </summary>
    Private ReadOnly Property ctrlStkTake As XtraUserctrlStkTake
        Get
            Return ctrlStockTakeReport
        End Get
    End Property

    Private ReadOnly Property Tab_Monthend_Acc_Clsing As DevExpress.XtraTab.XtraTabPage
        Get
            Return tpMonthEndReport
        End Get
    End Property
    Private ReadOnly Property Tab_Alert As DevExpress.XtraTab.XtraTabPage
        Get
            Return tpAlertDetailReport
        End Get
    End Property
    Private ReadOnly Property Tab_Inv_Panel As DevExpress.XtraTab.XtraTabPage
        Get
            Return tpStockTakeReport
        End Get
    End Property

#End Region

#Region "Form Events"
    ''' <summary>
    ''' The order of steps matters: the saved layout is applied after component setup and before the
    ''' tree styling below. Because of this, a saved active group decides which tree gets styled.
    ''' </summary>
    Private Sub XtraFrmMain_Load(sender As Object, _
            e As System.EventArgs) Handles MyBase.Load

        Dim dtsCom As DataSet
        Dim pdr As DataRow
        Dim sExpireDate As Date

        ' Profile lookup for the current licence and company. When it yields no dataset, no table
        ' or no row, no licence file is read and no organization info is set. Loading still
        ' continues with component setup.
        dtsCom = LookupCompanyProfile(CurrentLicense, _
                                      CurrentCompanyID)

        If (dtsCom Is Nothing = False AndAlso _
            dtsCom.Tables.Count > 0 AndAlso _
            dtsCom.Tables(0).Rows.Count > 0) Then

            pdr = dtsCom.Tables(0).Rows(0)

            ' The licence file for the current mode (trial or full) is read first so that
            ' InstalledDate2 reflects it. That date is then passed to SetupOrganizationInfo as the
            ' expiry value.
            If IsTrial Then
                _AppLicenseManager.ReadTrialLicenseFile()
            Else
                _AppLicenseManager.ReadLicenseFiles()
            End If
            sExpireDate = _AppLicenseManager.InstalledDate2

            SetupOrganizationInfo(pdr.Item(Organization_RegNo).ToString(), _
                                  pdr.Item(Organization_Addr1).ToString(), _
                                  pdr.Item(Organization_Addr2).ToString(), _
                                  pdr.Item(Organization_Addr3).ToString(), _
                                  pdr.Item(Organization_GSTNo).ToString(), _
                                  My.Computer.Name, _
                                  sExpireDate)

        End If


        ' Runs before the saved layout is read, so any nav bar width, active group or visibility
        ' set here can be replaced by the user's file.
        _SetupComponents()
        ' The user's navigation layout, when one was saved (WriteNaviCfg, at the exit).
        Dim navFile As String = m_UserPath & Settings.ProgramFolder & CurrentUser.UserID & ".xml"
        If IO.File.Exists(navFile) Then ReadNavCfg(navFile)
        ' The trees are built; the licence check, look and localization follow.
        CustomizeLookAndFeel(sender, e)

        ''Setup Product Edition
        SetupProductEdition()

        ' Access levels are set before the per-screen privileges. Each operation, purchase and
        ' sales menu control is configured only when it is not Nothing.
        SetupMenuAccessLevelByUserManagerPrivileges()

        ''Set up privileges
        If Not UserCtrlOperationMenu Is Nothing Then
            SetupMenuPrivilegesForOperationMainScreen( _
               UserCtrlOperationMenu)
        End If

        If Not UserCtrlPurchaseMenu Is Nothing Then
            SetupMenuPrivilegesForPurchaseMainScreen( _
               UserCtrlPurchaseMenu)
        End If

        If Not UserCtrlSalesMenu Is Nothing Then
            SetupMenuPrivilegesForSalesMainScreen(UserCtrlSalesMenu)
        End If

        ''Setup tree view

        If Me.NavBarControl.ActiveGroup Is NavBarGroupRc Then
            ' Only the tree of the current active group is styled, and the Report tree alone loads
            ' its favourites. Sales, Purchasing and SoftwareInfo get no tree settings here, and
            ' the other trees keep their designer settings.
            Me.tvRC.FullRowSelect = False
            Me.tvRC.HotTracking = True
            Me.tvRC.Indent = 20
            Me.tvRC.ShowPlusMinus = True
            Me.tvRC.ShowLines = True
        ElseIf Me.NavBarControl.ActiveGroup Is NavBarGroupOperation Then
            ' Unlike the other styled trees, the Operation tree hides plus/minus buttons and lines
            ' and keeps its existing indent.
            Me.tvOperation.FullRowSelect = False
            Me.tvOperation.HotTracking = True
            Me.tvOperation.ShowPlusMinus = False
            Me.tvOperation.ShowLines = False
        ElseIf Me.NavBarControl.ActiveGroup Is NavBarGroupReport Then
            Me.tvreport.FullRowSelect = False
            Me.tvreport.HotTracking = True
            Me.tvreport.Indent = 20
            Me.tvreport.ShowPlusMinus = True
            Me.tvreport.ShowLines = True
            LoadFavouriteData(Me.tvreport)
        ElseIf Me.NavBarControl.ActiveGroup Is NavBarGroupUtilities Then
            Me.tvUtil.FullRowSelect = False
            Me.tvUtil.HotTracking = True
            Me.tvUtil.Indent = 20
            Me.tvUtil.ShowPlusMinus = True
            Me.tvUtil.ShowLines = True
        End If


        'sets up background thread
        StartBackgroundThread()
    End Sub

#End Region

#Region "Functions/Methods"
    ''' <summary>
    ''' Saves the current nav bar layout to the user's XML file, creating the program folder when
    ''' needed. The file is rewritten in full on each call.
    ''' </summary>
    Private Sub WriteNaviCfg()
        Dim mypath As Single
        Dim nvheight As Single
        Dim ngroup As String

        ' Width is held as a Single and written through implicit text conversion. ReadNavCfg
        ' converts the text back into NavBarControl.Width.
        mypath = NavBarControl.Width
        ' Stays empty when no listed group is expanded. ReadNavCfg then matches no group name and
        ' leaves the active group unchanged.
        ngroup = ""

        ' The max visible group count is stored as a height code that ReadNavCfg maps back. For
        ' example, 4 groups writes 470, which reads back as 4; 7 writes 410, which reaches
        ' ReadNavCfg's Case Else and also gives 7. A count outside 0 to 7 writes 450 and therefore
        ' comes back as 5.
        Select Case NavBarControl.NavigationPaneMaxVisibleGroups
            Case 0
                nvheight = 620
                Exit Select
            Case 1
                nvheight = 600
                Exit Select
            Case 2
                nvheight = 520
                Exit Select
            Case 3
                nvheight = 550
                Exit Select
            Case 4
                nvheight = 470
                Exit Select
            Case 5
                nvheight = 450
                Exit Select
            Case 6
                nvheight = 430
                Exit Select
            Case 7
                nvheight = 410
                Exit Select
            Case Else
                nvheight = 450
                Exit Select
        End Select

        ' Only the first expanded group in this order is saved, under the name ReadNavCfg opens.
        If NavBarGroupOperation.Expanded Then
            ngroup = "Operation"

        ElseIf NavBarGroupRc.Expanded Then
            ngroup = "Rc"

        ElseIf NavBarGroupReport.Expanded Then
            ngroup = "Report"

        ElseIf NavBarGroupUtilities.Expanded Then
            ngroup = "Utilities"

        ElseIf NavBarGroupSoftwareInfo.Expanded Then
            ngroup = "SoftwareInfo"

        ElseIf NavBarGroupSales.Expanded Then
            ngroup = "Sales"

        ElseIf NavBarGroupPurchasing.Expanded Then
            ngroup = "Purchasing"
        End If

        ' Visibility is stored as text tokens. ReadNavCfg shows a group only when its token is
        ' exactly Name_Visible, so any other text hides that group on reload.
        Dim nVOperation As String = "Operation_notVisible"
        Dim nvReport As String = "Report_notVisible"
        Dim nvUtilities As String = "Utilities_notVisible"
        Dim nvRC As String = "Rc_notVisible"
        Dim nvSoftwareInfo As String = "SoftwareInfo_notVisible"
        Dim nvSales As String = "Sales_notVisible"
        Dim nvPurchasing As String = "Purchasing_notVisible"

        If NavBarGroupOperation.NavigationPaneVisible = True Then
            nVOperation = "Operation_Visible"
        Else
            nVOperation = "Operation_notVisible"
        End If

        If NavBarGroupReport.NavigationPaneVisible = True Then
            nvReport = "Report_Visible"
        Else
            nvReport = "Report_notVisible"
        End If

        If NavBarGroupUtilities.NavigationPaneVisible = True Then
            nvUtilities = "Utilities_Visible"
        Else
            nvUtilities = "Utilities_notVisible"
        End If

        If NavBarGroupRc.NavigationPaneVisible = True Then
            nvRC = "Rc_Visible"
        Else
            nvRC = "Rc_notVisible"
        End If

        If NavBarGroupSoftwareInfo.NavigationPaneVisible = True Then
            nvSoftwareInfo = "SoftwareInfo_Visible"
        Else
            nvSoftwareInfo = "SoftwareInfo_notVisible"
        End If

        If NavBarGroupSales.NavigationPaneVisible = True Then
            nvSales = "Sales_Visible"
        Else
            nvSales = "Sales_notVisible"
        End If

        If NavBarGroupPurchasing.NavigationPaneVisible = True Then
            nvPurchasing = "Purchasing_Visible"
        Else
            nvPurchasing = "Operation_Visible"
        End If


        Try
            Dim encode As Encoding = Encoding.UTF8

            ' The folder must exist before XmlTextWriter opens the file. The writer creates the
            ' file, or truncates it if it already exists.
            If Not My.Computer.FileSystem.DirectoryExists(m_UserPath & Settings.ProgramFolder) Then
                My.Computer.FileSystem.CreateDirectory(m_UserPath & Settings.ProgramFolder)

            End If

            ' Same path that XtraFrmMain_Load builds before calling ReadNavCfg: user path, program
            ' folder, user ID, then .xml.
            Dim writer As New XmlTextWriter(m_UserPath & Settings.ProgramFolder & CurrentUser.UserID & ".xml", encode)

            ' The writer uses no indentation, so NavigationCfg gets exactly one element child per
            ' setting and nothing else.
            writer.WriteStartDocument()

            ' always start with WriteStartElement
            writer.WriteStartElement("NavigationCfg")
            ' this will become output in second element
            writer.WriteStartElement("Width")
            writer.WriteString(mypath)
            writer.WriteEndElement()
            'Write Group height
            writer.WriteStartElement("Height")
            writer.WriteString(nvheight)
            writer.WriteEndElement()
            'write current group
            writer.WriteStartElement("Group")
            writer.WriteString(ngroup)
            writer.WriteEndElement()
            ' this will become output in second element
            writer.WriteStartElement("Operation")
            writer.WriteString(nVOperation)
            writer.WriteEndElement()
            writer.WriteStartElement("Report")
            writer.WriteString(nvReport)
            writer.WriteEndElement()
            writer.WriteStartElement("Utilities")
            writer.WriteString(nvUtilities)
            writer.WriteEndElement()
            writer.WriteStartElement("Rc")
            writer.WriteString(nvRC)
            writer.WriteEndElement()
            writer.WriteStartElement("SoftwareInfo")
            writer.WriteString(nvSoftwareInfo)
            writer.WriteEndElement()
            writer.WriteStartElement("Sales")
            writer.WriteString(nvSales)
            writer.WriteEndElement()
            writer.WriteStartElement("Purchasing")
            writer.WriteString(nvPurchasing)
            writer.WriteEndElement()

            ' Closes NavigationCfg. WriteEndDocument then closes anything still open before the
            ' flush and close.
            writer.WriteEndElement()

            writer.WriteEndDocument()
            writer.Flush()
            writer.Close()

            writer = Nothing
        Catch ex As Exception
            ' Any failure while creating the folder or writing the file is shown in a message box
            ' with the exception text appended. The exception is not rethrown.
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_Error_DeleteFile & ex.Message, _
                    My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Applies a saved layout from mypath and returns True. It returns False without touching the
    ''' nav bar when the file does not exist, or when loading or reading fails; in the failure case
    ''' a message box first shows the exception.
    ''' </summary>
    Private Function ReadNavCfg(ByVal mypath As String) As Boolean
        Dim Navwidth As String = ""
        Dim NavHeight As String = ""
        Dim NavGroup As String = ""
        ' Every visibility default means hidden, so a group whose value is absent from the file
        ' ends up hidden when the values are applied below.
        Dim nVOperation As String = "Operation_notVisible"
        Dim nvReport As String = "Report_notVisible"
        Dim nvUtilities As String = "Utilities_notVisible"
        Dim nvRC As String = "Rc_notVisible"
        Dim nvSoftwareInfo As String = "SoftwareInfo_notVisible"
        Dim nvSales As String = "Sales_notVisible"
        Dim nvPurchasing As String = "Purchasing_notVisible"
        Dim nvSalesNode As String = "Sales_notVisible"
        Dim nvPurchasingNode As String = "Purchasing_notVisible"
        If System.IO.File.Exists(mypath) = False Then
            Return False
        End If
        ' Nothing to validate it against so failure
        ' always results in no data being returned
        Try
            Dim doc As New XmlDocument()
            ' With no resolver set, XmlDocument does not fetch external DTDs or entities that the
            ' file refers to.
            doc.XmlResolver = Nothing
            doc.Load(mypath)
            If doc Is Nothing = True Then
                Return False
            End If
            ' load the document check for load error
            Dim nodes As XmlNodeList
            Dim newnode As XmlNode

            ' Matches the root element only when it is named NavigationCfg. With any other root,
            ' the loop does nothing and every value keeps its default.
            nodes = doc.SelectNodes("NavigationCfg")

            ' Children are read by position, not by element name. The order written in
            ' WriteNaviCfg (Width, Height, Group, Operation, Report, Utilities, Rc, SoftwareInfo, Sales, Purchasing)
            ' must not change, or values land in the wrong variables. A missing child leaves that
            ' variable at its default.
            For Each newnode In nodes
                ' Item returns Nothing for an index past the last child. A file with fewer
                ' children therefore fills only the leading values.
                If newnode.ChildNodes.Item(0) Is Nothing = False Then
                    Navwidth = newnode.ChildNodes.Item(0).InnerText
                End If
                If newnode.ChildNodes.Item(1) Is Nothing = False Then
                    NavHeight = newnode.ChildNodes.Item(1).InnerText
                End If
                If newnode.ChildNodes.Item(2) Is Nothing = False Then
                    NavGroup = newnode.ChildNodes.Item(2).InnerText
                End If
                If newnode.ChildNodes.Item(3) Is Nothing = False Then
                    nVOperation = newnode.ChildNodes.Item(3).InnerText
                End If
                If newnode.ChildNodes.Item(4) Is Nothing = False Then
                    nvReport = newnode.ChildNodes.Item(4).InnerText
                End If
                If newnode.ChildNodes.Item(5) Is Nothing = False Then
                    nvUtilities = newnode.ChildNodes.Item(5).InnerText
                End If
                If newnode.ChildNodes.Item(6) Is Nothing = False Then
                    nvRC = newnode.ChildNodes.Item(6).InnerText
                End If
                If newnode.ChildNodes.Item(7) Is Nothing = False Then
                    nvSoftwareInfo = newnode.ChildNodes.Item(7).InnerText
                End If
                If newnode.ChildNodes.Item(8) Is Nothing = False Then
                    nvSales = newnode.ChildNodes.Item(8).InnerText
                End If
                If newnode.ChildNodes.Item(9) Is Nothing = False Then
                    nvPurchasing = newnode.ChildNodes.Item(9).InnerText
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.ToString())
            Return False
        End Try

        ' Text values are applied through implicit conversion: the width string becomes the
        ' control width, and NavHeight goes through CInt below.
        NavBarControl.Width = Navwidth

        ' An empty or unknown group name matches no case and keeps the active group that was
        ' already set.
        Select Case NavGroup
            Case "Operation"
                NavBarControl.ActiveGroup = NavBarGroupOperation
            Case "Rc"
                NavBarControl.ActiveGroup = NavBarGroupRc
            Case "Utilities"
                NavBarControl.ActiveGroup = NavBarGroupUtilities
            Case "Report"
                NavBarControl.ActiveGroup = NavBarGroupReport
            Case "Sales"
                NavBarControl.ActiveGroup = NavBarGroupSales
            Case "Purchasing"
                NavBarControl.ActiveGroup = NavBarGroupPurchasing
            Case "SoftwareInfo"
                NavBarControl.ActiveGroup = NavBarGroupSoftwareInfo
        End Select


        ' Reverse of the height codes written by WriteNaviCfg. For example, 520 gives 2, 550 gives
        ' 3, and 410 or any unlisted code gives 7.
        Select Case CInt(NavHeight)
            Case 620
                NavBarControl.NavigationPaneMaxVisibleGroups = 0
            Case 600
                NavBarControl.NavigationPaneMaxVisibleGroups = 1
            Case 520
                NavBarControl.NavigationPaneMaxVisibleGroups = 2
            Case 550
                NavBarControl.NavigationPaneMaxVisibleGroups = 3
            Case 470
                NavBarControl.NavigationPaneMaxVisibleGroups = 4
            Case 450
                NavBarControl.NavigationPaneMaxVisibleGroups = 5
            Case 430
                NavBarControl.NavigationPaneMaxVisibleGroups = 6
            Case Else
                NavBarControl.NavigationPaneMaxVisibleGroups = 7
        End Select

        ' The comparison is exact and case-sensitive. For example, Report_Visible shows the Report
        ' group, while report_visible or Report_notVisible hides it.
        If nVOperation = "Operation_Visible" Then
            Me.NavBarGroupOperation.NavigationPaneVisible = True
        Else
            Me.NavBarGroupOperation.NavigationPaneVisible = False
        End If
        If nvReport = "Report_Visible" Then
            Me.NavBarGroupReport.NavigationPaneVisible = True
        Else
            Me.NavBarGroupReport.NavigationPaneVisible = False
        End If

        If nvUtilities = "Utilities_Visible" Then
            Me.NavBarGroupUtilities.NavigationPaneVisible = True
        Else
            Me.NavBarGroupUtilities.NavigationPaneVisible = False
        End If
        If nvRC = "Rc_Visible" Then
            NavBarGroupRc.NavigationPaneVisible = True
        Else
            NavBarGroupRc.NavigationPaneVisible = False
        End If
        If nvSoftwareInfo = "SoftwareInfo_Visible" Then
            Me.NavBarGroupSoftwareInfo.NavigationPaneVisible = True
        Else
            Me.NavBarGroupSoftwareInfo.NavigationPaneVisible = False
        End If

        If nvSales = "Sales_Visible" Then
            NavBarGroupSales.NavigationPaneVisible = True
        Else
            NavBarGroupSales.NavigationPaneVisible = False
        End If
        If nvPurchasing = "Purchasing_Visible" Then
            NavBarGroupPurchasing.NavigationPaneVisible = True
        Else
            NavBarGroupPurchasing.NavigationPaneVisible = False
        End If

        ' The pane is always left expanded after a layout is applied, whatever state it had
        ' before.
        NavBarControl.OptionsNavPane.NavPaneState = NavPaneState.Expanded


        Return True
    End Function
#End Region

    ''' <summary>
    ''' Nothing is saved here. It opens the DevExpress column customization form for the grid in the
    ''' selected main tab, where the user can show or hide columns; with no selected page it returns
    ''' at once.
    ''' </summary>
    Private Sub cmdSaveLayout_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveLayout.Click
        Dim oTab As XtraTabControl

        oTab = XtraTabControlMain

        If oTab.SelectedTabPage Is Nothing = True Then
            Exit Sub
        End If

        ' Pages whose Tag holds an XtraUserctrlGC are checked first. Such a page uses that
        ' control's grid, even if it is also one of the fixed pages checked below.
        If oTab.SelectedTabPage.Tag Is Nothing = False AndAlso TypeOf oTab.SelectedTabPage.Tag Is XtraUserctrlGC Then
            Dim ctrl As XtraUserctrlGC = CType(oTab.SelectedTabPage.Tag, XtraUserctrlGC)
            ctrl.gv.ColumnsCustomization()

        ElseIf oTab.SelectedTabPage Is Me.Tab_Alert Then
            ' The alert page holds three grids in its own tab control. Indexes 0, 1 and 2 pick
            ' gvInv, gvShelfLife and gvItemReserve; any other index opens nothing.
            If Me.ctrlAlertDetail.tc.SelectedTabPageIndex = 0 Then
                Me.ctrlAlertDetail.gvInv.ColumnsCustomization()

            ElseIf Me.ctrlAlertDetail.tc.SelectedTabPageIndex = 1 Then
                Me.ctrlAlertDetail.gvShelfLife.ColumnsCustomization()
            ElseIf Me.ctrlAlertDetail.tc.SelectedTabPageIndex = 2 Then
                Me.ctrlAlertDetail.gvItemReserve.ColumnsCustomization()
            End If
        ElseIf oTab.SelectedTabPage Is Me.Tab_Inv_Panel Then
            ' Stock-take and month-end pages reach their grids through the aliases, with gv cast
            ' to GridView first. A selected page that matches none of these checks leaves the
            ' click with no effect.
            CType(Me.ctrlStkTake.gv, GridView).ColumnsCustomization()
        ElseIf oTab.SelectedTabPage Is Me.Tab_Monthend_Acc_Clsing Then
            CType(Me.ctrlMonthEnd.gv, GridView).ColumnsCustomization()
        End If
        oTab = Nothing
    End Sub

End Class
