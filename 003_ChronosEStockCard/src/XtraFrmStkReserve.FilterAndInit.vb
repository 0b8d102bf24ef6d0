' Holds the stock reservation form's checks on grid rows, its total of checked quantities, the
' building of item code and lot number filter fragments, and screen setup. InitScreen creates
' objStockReserve, applies skins and saved layouts, localizes, fills the item lookup, loads rows
' through GetRecord, then highlights the editable columns. isValidXND walks every grid row before
' a reservation and stops at the first bad one. sumQty writes the checked total to lblTotalQty.
' searchFilter writes SQL fragments and display text into the shared advSearchResult, so that
' object and its location and stock table builders must exist before it runs.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports eStockCardCustomReport
Imports System.Text

Partial Public Class XtraFrmStkReserve
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Created fresh on each InitScreen call.
    ''' </summary>
    Private objStockReserve As clsStockReserve
    ''' <summary>
    ''' searchFilter replaces its item code and serial number builders and calls ToString on the
    ''' location and stock table builders, so those two must not be Nothing.
    ''' </summary>
    Private advSearchResult As AdvancedSearchResult

    ''' <summary>
    ''' Turns off the reserve button, the dock panel and one layout item's control, and makes the
    ''' grid read-only.
    ''' </summary>
    Private Sub lockScreen()

        LayoutControlItem18.Control.Enabled = False
        cmdReserve.Enabled = False
        dpnlReserve.Enabled = False
        gv.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Returns True only when the grid has rows, every row has a lot number, every quantity is
    ''' above zero and at most the reservable amount, and at least one row is checked. The lot and
    ''' quantity checks run on unchecked rows too. Each early exit shows a message and returns the
    ''' default False.
    ''' </summary>
    Private Function isValidXND() As Boolean

        Dim i As Integer
        Dim fOK As Boolean = False

        If gv.RowCount = 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If
        Dim fChk As Boolean = False
        For i = 0 To gv.RowCount - 1
            If CBool(gv.GetRowCellValue(i, COM_FieldName_Checked)) Then
                fChk = True
            End If
            ' A DBNull cell gives an empty string here, so a missing lot number is rejected as
            ' well.
            If gv.GetRowCellValue(i, COM_FieldName_lot_number).ToString = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0009, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Focuses and selects the failing row and marks its column as critical, so the
                ' user lands on the bad cell.
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(COM_FieldName_lot_number), My.Resources.msg_0009, ErrorType.Critical)
                gv.Focus()
                Exit Function
            End If
            ' Zero counts as invalid, not only negative values.
            If CDbl(gv.GetRowCellValue(i, COM_FieldName_Abbr_Sug_Quantity)) <= 0 Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0011, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(COM_FieldName_Abbr_Sug_Quantity), My.Resources.msg_0011, ErrorType.Critical)
                gv.Focus()
                Exit Function
            End If
            ' Example: suggested 5 against reservable 3 fails here with msg_0010, while 3 against
            ' 3 passes.
            If CDbl(gv.GetRowCellValue(i, COM_FieldName_Abbr_Sug_Quantity)) > CDbl(gv.GetRowCellValue(i, COM_FieldName_Abbr_QuantityReserveable)) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0010, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(COM_FieldName_Abbr_Sug_Quantity), My.Resources.msg_0010, ErrorType.Critical)
                gv.Focus()
                Exit Function
            End If
            ' Reached only when the row passes, which clears a quantity error left by an earlier
            ' run.
            gv.SetColumnError(gv.Columns(COM_FieldName_Abbr_Sug_Quantity), Nothing)
        Next

        ' Tested after the loop, so per-row errors are reported before a missing selection.
        If fChk = False Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0014, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If

        Return True

    End Function

    ''' <summary>
    ''' Unchecked rows add nothing, so changing a checkbox or quantity needs a fresh call to keep
    ''' the label right.
    ''' </summary>
    Private Sub sumQty()
        'only sum checked
        Dim i As Integer
        Dim TotalQty As Double = 0
        For i = 0 To gv.RowCount - 1
            If CBool(gv.GetRowCellValue(i, COM_FieldName_Checked)) Then
                TotalQty += CDbl(gv.GetRowCellValue(i, COM_FieldName_Abbr_Sug_Quantity))
            End If
        Next
        ' Math.Round uses banker's rounding by default, so 1.25 + 2.5 = 3.75 shows as 3.8 with one
        ' decimal place.
        lblTotalQty.Text = Math.Round(TotalQty, g_DecimalPlace).ToString
    End Sub

#Region "search filter"
    ''' <summary>
    ''' Both filters are rebuilt on every call, so an emptied box resets its old fragment.
    ''' </summary>
    Private Sub searchFilter()
        If cboItemCode.Text.Trim <> String.Empty Then
            advSearchResult.m_strItemCodeFilter = New StringBuilder
            advSearchResult.m_strDisplayItemCodeFilter = New StringBuilder
            ' Single quotes are doubled and a trailing % gives a prefix match, so "AB" yields "
            ' AND Item.Code LIKE 'AB%'". The display builder keeps the raw trimmed text.
            advSearchResult.m_strItemCodeFilter.Append(" AND Item.Code LIKE '" & ConvertVNtoUnicodeChar(cboItemCode.Text.Trim.Replace("'", "''")) & "%'")
            advSearchResult.m_strDisplayItemCodeFilter.Append(cboItemCode.Text.Trim)
        Else
            advSearchResult.m_strItemCodeFilter = New StringBuilder
            advSearchResult.m_strDisplayItemCodeFilter = New StringBuilder
        End If
        If txtSerialNo.Text.Trim <> String.Empty Then
            advSearchResult.m_strSerialNoFilter = New StringBuilder
            advSearchResult.m_strDisplaySerialNoFilter = New StringBuilder
            advSearchResult.m_strSerialNoFilter.Append(" AND StockTrans.lot_number LIKE '" & ConvertVNtoUnicodeChar(txtSerialNo.Text.Trim.Replace("'", "''")) & "%'")
            advSearchResult.m_strDisplaySerialNoFilter.Append(txtSerialNo.Text.Trim)
        Else
            advSearchResult.m_strSerialNoFilter = New StringBuilder
            advSearchResult.m_strDisplaySerialNoFilter = New StringBuilder
        End If
        ' m_SearchOK is only ever set False here, when all four filter fragments are empty. It is
        ' never set True in this method.
        If advSearchResult.m_strItemCodeFilter.ToString = String.Empty AndAlso advSearchResult.m_strLocationCodeFilter.ToString = String.Empty AndAlso _
            advSearchResult.m_strSerialNoFilter.ToString = String.Empty AndAlso advSearchResult.m_strStockTableFilter.ToString = String.Empty Then
            advSearchResult.m_SearchOK = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Any resize snaps the form back to maximized.
    ''' </summary>
    Private Sub XtraFrmStkReserve_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' The order matters: the layouts come before localization because their result picks the
    ''' localization mode, and rows load before the column colouring.
    ''' </summary>
    Public Sub InitScreen()

        objStockReserve = New clsStockReserve
        BarAndDockingController1.LookAndFeel.SkinName = g_strSkinName
        BarAndDockingController1.LookAndFeel.UseDefaultLookAndFeel = False
        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        ApplyDefaultSkinGridView(gv, gc, False, False)

        ' Each call reports whether a saved layout for this report, user and group was applied.
        Dim MainLayoutExisted As Boolean = SetCustomizationLayoutForReport(lycMain, REPORT_STOCK_RESERVE, _USER.UserID, _PARAGroupID)
        Dim DPLayoutExisted As Boolean = SetCustomizationLayoutForReport(lycDockPanel1, REPORT_STOCK_RESERVE, _USER.UserID, _PARAGroupID)

        If My.Settings.language <> PKG Then
            cmdShowCustFormDP.ToolTip = My.Resources.String_COM_Add_Filter_ToolTip
            cmdShowCustFormDP.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
            cmdShowCustForm.ToolTip = My.Resources.String_COM_cmdShowCustForm_ToolTip
            cmdShowCustForm.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If
        If MainLayoutExisted AndAlso DPLayoutExisted Then
            Dim loc As New clsChronosLocalization(Me, True)
            loc.Localize()
        Else
            ' With no saved layouts the padding flag is cleared, so the padding block at the end
            ' runs again.
            If My.Settings.UpgLockPad = True Then
                My.Settings.UpgLockPad = False
            End If
            Dim loc As New clsChronosLocalization(Me, False)
            loc.Localize()
        End If

        FillColor(gv, REPORT_STOCK_RESERVE, _USER.UserID, _PARAGroupID)

        FillItemCodeGridLookUpEdit(_setting, 1, _PARAGroupID, cboItemCode, ItemType.Inventory)

        ' Rows and columns come from GetRecord, so the columns are checked for Nothing before
        ' colouring.
        Call GetRecord(Me, Nothing)
        If gv.Columns(FieldName_lot_number) IsNot Nothing Then
            ' The pale yellow marks the lot number, quantity and note columns as the cells users
            ' edit.
            gv.Columns(FieldName_lot_number).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        End If
        If gv.Columns(FieldName_Abbr_Sug_Quantity) IsNot Nothing Then
            gv.Columns(FieldName_Abbr_Sug_Quantity).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        End If
        If gv.Columns(FieldName_Note) IsNot Nothing Then
            gv.Columns(FieldName_Note).AppearanceCell.BackColor = Color.LightGoldenrodYellow
        End If

        ' Layout files for both layout controls are saved to and restored from the shared custom
        ' template folder.
        lycMain.OptionsCustomizationForm.DefaultRestoreDirectory = g_strTemplatePath & _TemplatesCustomFolder
        lycMain.OptionsCustomizationForm.DefaultSaveDirectory = g_strTemplatePath & _TemplatesCustomFolder
        lycMain.OptionsCustomizationForm.ShowPropertyGrid = True

        lycDockPanel1.OptionsCustomizationForm.DefaultRestoreDirectory = g_strTemplatePath & _TemplatesCustomFolder
        lycDockPanel1.OptionsCustomizationForm.DefaultSaveDirectory = g_strTemplatePath & _TemplatesCustomFolder
        lycDockPanel1.OptionsCustomizationForm.ShowPropertyGrid = True

        ' Printing labels starts disabled.
        cmdPrintLbl.Enabled = False

        ' Only users for whom isUserSModule returns True can open the layout customization forms.
        If isUserSModule(_USER) Then
            cmdShowCustForm.Enabled = True
            cmdShowCustFormDP.Enabled = True
        Else
            cmdShowCustForm.Enabled = False
            cmdShowCustFormDP.Enabled = False
        End If

        ' The persisted flag makes the padding upgrade run once across sessions, unless the
        ' missing-layout branch resets it.
        If My.Settings.UpgLockPad = False Then
            clsUpgradePadding.UpgradePad(lycMain, c_PadWidth)
            clsUpgradePadding.UpgradePad(lycDockPanel1, c_PadWidth)
            My.Settings.UpgLockPad = True
        End If

    End Sub

    ''' <summary>
    ''' Form focus is passed to the dock panel's layout.
    ''' </summary>
    Private Sub XtraFrmStkReserve_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        lycDockPanel1.Focus()
    End Sub

    Private Sub XtraFrmStkReserve_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape is passed on to the KeyDown handler.
        If e.KeyChar = ChrW(Keys.Escape) Then
            XtraFrmStkReserve_KeyDown(sender, e)
        End If
    End Sub

End Class
