' Rebuilds the alert detail panel for the alert focused in gvAlertSum, choosing labels, visible
' layout items and grid data by the event kind in StrEvent. ClearScreen needs StrEvent, IntEventID
' and a focused row to be set first, and it replaces RSAlert with a fresh clsAlertModule on each
' call. Data comes from that object's lookups by IntEventID, using the licence and publisher setup
' connection strings, and lands in gcItemDetails, gcAlertEmail and txtParameter. The parameter
' text shown after loading is kept in StrAlertParam.
Imports System.Data.SqlClient

Imports DevExpress
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.ViewInfo
Imports DevExpress.XtraPivotGrid.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Partial Public Class XtraFrmAlertModule
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These buttons are declared WithEvents so handler methods can attach to them with Handles
    ''' clauses; ClearScreen does not touch them.
    ''' </summary>
    Private WithEvents cmdShowCustForm As DevExpress.XtraEditors.SimpleButton
    Private WithEvents cmdShowCustFormDP As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' Lookup object for alert data; ClearScreen replaces it with a new instance every time it
    ''' runs.
    ''' </summary>
    Dim RSAlert As clsAlertModule
    ''' <summary>
    ''' Event kind that picks the ClearScreen branch. It is trimmed and matched case-sensitively
    ''' against Item, Note and Overdue, and any other value, including an empty one, takes the
    ''' general branch. It must not be Nothing when ClearScreen runs, because Trim is called on it.
    ''' </summary>
    Dim StrEvent As String
    ''' <summary>
    ''' Alert key passed to every lookup in ClearScreen.
    ''' </summary>
    Dim IntEventID As Integer
    ''' <summary>
    ''' Copy of the recipient rows; this is the dataset actually bound to gcAlertEmail.
    ''' </summary>
    Dim DsAlertParam As DataSet
    ''' <summary>
    ''' Reused for two lookups, so after ClearScreen it holds the parameter rows in the Item branch
    ''' but the recipient rows in the Note, Overdue and general branches.
    ''' </summary>
    Dim DsAlertEmail As DataSet
    Dim DsAlertItem As DataSet
    ''' <summary>
    ''' Trimmed parameter text as it stood when ClearScreen finished; it is empty for Note and the
    ''' general branch because txtParameter is cleared first.
    ''' </summary>
    Dim StrAlertParam As String
    ''' <summary>
    ''' Re-enables the editing buttons and clears txtParameter before the branch-specific loading,
    ''' so every path starts from the same state.
    ''' </summary>
    Private Sub ClearScreen()
        RSAlert = New clsAlertModule
        cmdAddress.Enabled = True
        cmdConfig.Enabled = True
        cmdSave.Enabled = True

        cmdAddItem.Enabled = True
        cmdDelete.Enabled = True
        cmdDeleteEvent.Enabled = True
        txtParameter.Text = ""

        Select Case StrEvent.Trim
            Case "Item"
                Dim ArrEvent() As String
                ' EventParameter is split on the lowercase letter x; for example "5 x Days" gives
                ' "5 " and " Days", shown trimmed as "5" in the parameter label and "Days" in
                ' lyEmpty.
                ArrEvent = gvAlertSum.GetRowCellValue(gvAlertSum.FocusedRowHandle, "EventParameter").ToString.Split("x")
                ' With no x in the value only one part comes back, and both labels keep whatever
                ' text they held before.
                If ArrEvent.Length > 1 Then
                    lyEventParameter.Text = gvAlertSum.GetRowCellValue(gvAlertSum.FocusedRowHandle, "AlertDesc").ToString + " for " + ArrEvent(0).Trim()
                    lyEmpty.Text = ArrEvent(1).Trim()
                End If
                ' Item view shows the parameter labels and the item group with its add and delete
                ' buttons, and hides the plain description.
                lyEventDesc.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                lyEventParameter.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                lyEmpty.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                lygItem.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                lycAddItem.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                lycDeleteItem.Visibility = XtraLayout.Utils.LayoutVisibility.Always

                DsAlertItem = New DataSet
                ' The item grid is bound only when the lookup returns a dataset with at least one
                ' row in its first table; otherwise it is unbound, so no items from a previously
                ' shown alert remain.
                DsAlertItem = RSAlert.GetAlertSelectedItembyAlertID(SP.UserDBLicense.ConnectionString, SP.UserDBLicense.PublisherSetupConnectionString, IntEventID)
                If Not DsAlertItem Is Nothing Then
                    If DsAlertItem.Tables(0).Rows.Count > 0 Then
                        Dim dvmItem As DataViewManager = New DataViewManager(DsAlertItem)
                        Dim dv As DataView
                        dv = dvmItem.CreateDataView(DsAlertItem.Tables(0))
                        gcItemDetails.DataSource = dv
                    Else
                        gcItemDetails.DataSource = Nothing
                    End If
                Else
                    gcItemDetails.DataSource = Nothing
                End If


                DsAlertEmail = New DataSet
                DsAlertParam = New DataSet
                DsAlertEmail = RSAlert.GetAlertUserEmailAddressbyAlertID(SP.UserDBLicense.ConnectionString, SP.UserDBLicense.PublisherSetupConnectionString, IntEventID)
                ' The grid is bound to a copy, which leaves DsAlertEmail free to be reused for the
                ' parameter lookup just below.
                DsAlertParam = DsAlertEmail.Copy()
                Dim UserManager As DataViewManager = New DataViewManager(DsAlertParam)
                Dim UserView As DataView = UserManager.CreateDataView(DsAlertParam.Tables(0))
                gcAlertEmail.DataSource = UserView

                DsAlertEmail = New DataSet
                DsAlertEmail = RSAlert.GetAlertParameterbyAlertID(SP.UserDBLicense.ConnectionString, SP.UserDBLicense.PublisherSetupConnectionString, IntEventID)
                If Not DsAlertEmail Is Nothing Then
                    If DsAlertEmail.Tables(0).Rows.Count > 0 Then
                        ' Only the first row's AlertParameter is used; with no rows, txtParameter
                        ' stays empty from the reset above.
                        txtParameter.Text = DsAlertEmail.Tables(0).Rows(0)("AlertParameter")
                    End If
                End If


            Case "Note"
                ' Note alerts have no items, so the item grid is unbound and its group is hidden;
                ' the description label shows AlertDesc and AlertStatus joined by a dash.
                gcItemDetails.DataSource = Nothing
                lyEventDesc.Text = gvAlertSum.GetRowCellValue(gvAlertSum.FocusedRowHandle, "AlertDesc").ToString + " - " + gvAlertSum.GetRowCellValue(gvAlertSum.FocusedRowHandle, "AlertStatus").ToString
                lyEventDesc.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                lyEventParameter.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                lyEmpty.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                lygItem.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                lycAddItem.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                lycDeleteItem.Visibility = XtraLayout.Utils.LayoutVisibility.Never

                DsAlertEmail = New DataSet
                DsAlertParam = New DataSet
                DsAlertEmail = RSAlert.GetAlertUserEmailAddressbyAlertID(SP.UserDBLicense.ConnectionString, SP.UserDBLicense.PublisherSetupConnectionString, IntEventID)
                DsAlertParam = DsAlertEmail.Copy()

                Dim UserManager As DataViewManager = New DataViewManager(DsAlertParam)
                Dim UserView As DataView = UserManager.CreateDataView(DsAlertParam.Tables(0))
                gcAlertEmail.DataSource = UserView
            Case "Overdue"
                gcItemDetails.DataSource = Nothing
                Dim ArrEvent() As String
                ' Same x split as the Item branch, but the description and first part are joined
                ' with a space rather than " for ".
                ArrEvent = gvAlertSum.GetRowCellValue(gvAlertSum.FocusedRowHandle, "EventParameter").ToString.Split("x")
                If ArrEvent.Length > 1 Then
                    lyEventParameter.Text = gvAlertSum.GetRowCellValue(gvAlertSum.FocusedRowHandle, "AlertDesc").ToString + " " + ArrEvent(0).Trim()
                    lyEmpty.Text = ArrEvent(1).Trim()
                End If
                lyEventDesc.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                lyEventParameter.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                lyEmpty.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                ' Overdue shows the parameter labels but hides the item group and its buttons.
                lygItem.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                lycAddItem.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                lycDeleteItem.Visibility = XtraLayout.Utils.LayoutVisibility.Never

                DsAlertEmail = New DataSet
                ' Here the parameter is read before the recipients, so DsAlertEmail ends holding
                ' recipient rows.
                DsAlertEmail = RSAlert.GetAlertParameterbyAlertID(SP.UserDBLicense.ConnectionString, SP.UserDBLicense.PublisherSetupConnectionString, IntEventID)
                If Not DsAlertEmail Is Nothing Then
                    If DsAlertEmail.Tables(0).Rows.Count > 0 Then
                        txtParameter.Text = DsAlertEmail.Tables(0).Rows(0)("AlertParameter")
                    End If
                End If

                DsAlertEmail = New DataSet
                DsAlertParam = New DataSet
                DsAlertEmail = RSAlert.GetAlertUserEmailAddressbyAlertID(SP.UserDBLicense.ConnectionString, SP.UserDBLicense.PublisherSetupConnectionString, IntEventID)
                DsAlertParam = DsAlertEmail.Copy()
                Dim UserManager As DataViewManager = New DataViewManager(DsAlertParam)
                Dim UserView As DataView = UserManager.CreateDataView(DsAlertParam.Tables(0))
                gcAlertEmail.DataSource = UserView

            Case Else

                ' In the general branch the heading is AlertName and AlertDesc joined by a dash,
                ' and items and recipients load as in the Item branch, but no parameter is read.
                lyEventDesc.Text = gvAlertSum.GetRowCellValue(gvAlertSum.FocusedRowHandle, "AlertName").ToString + " - " + gvAlertSum.GetRowCellValue(gvAlertSum.FocusedRowHandle, "AlertDesc").ToString
                lyEventDesc.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                lyEventParameter.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                lyEmpty.Visibility = XtraLayout.Utils.LayoutVisibility.Never
                lygItem.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                lycAddItem.Visibility = XtraLayout.Utils.LayoutVisibility.Always
                lycDeleteItem.Visibility = XtraLayout.Utils.LayoutVisibility.Always

                DsAlertItem = New DataSet
                DsAlertItem = RSAlert.GetAlertSelectedItembyAlertID(SP.UserDBLicense.ConnectionString, SP.UserDBLicense.PublisherSetupConnectionString, IntEventID)
                If Not DsAlertItem Is Nothing Then
                    If DsAlertItem.Tables(0).Rows.Count > 0 Then
                        Dim dvmItem As DataViewManager = New DataViewManager(DsAlertItem)
                        Dim dv As DataView
                        dv = dvmItem.CreateDataView(DsAlertItem.Tables(0))
                        gcItemDetails.DataSource = dv
                    Else
                        gcItemDetails.DataSource = Nothing
                    End If
                Else
                    gcItemDetails.DataSource = Nothing
                End If

                DsAlertEmail = New DataSet
                DsAlertParam = New DataSet
                DsAlertEmail = RSAlert.GetAlertUserEmailAddressbyAlertID(SP.UserDBLicense.ConnectionString, SP.UserDBLicense.PublisherSetupConnectionString, IntEventID)
                DsAlertParam = DsAlertEmail.Copy()

                Dim UserManager As DataViewManager = New DataViewManager(DsAlertParam)
                Dim UserView As DataView = UserManager.CreateDataView(DsAlertParam.Tables(0))
                gcAlertEmail.DataSource = UserView
        End Select
        ' Captured after every branch, so it reflects exactly what was loaded into txtParameter.
        StrAlertParam = txtParameter.Text.Trim
    End Sub
    
End Class
