' Handles the pack-list form's grid and buttons: it validates the detail rows, gives each distinct
' model code a temporary package number, and writes that number into detail rows that have none.
' AutoPicking can run an automatic pick for the entered sales order when that setting is on and
' the order needs it. It returns False only when that pick fails. The print button previews the
' saved packing record by its sales ID. BuildExportHeaderObject creates a one-table header schema,
' which SetHeaderData then fills from the form's header controls.
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraEditors
Imports System.Text
Imports eStockCardCustomReport

Partial Public Class XtraFrmPackList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks rows top to bottom and stops at the first failure, returning -1. Each row is checked
    ''' in a fixed order: model code, required quantity, delivered quantity, then stock UOM. The
    ''' failing cell is focused and flagged. Returns 0 only when every row passes.
    ''' </summary>
    Protected Function VerifyStockPackListDetail() As Integer
        Dim intResult As Integer = 0

        ' An empty grid is rejected with an information message rather than an error.
        If gv.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "Please pick at least 1 item.", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK)
            Return -1
        End If

        Dim iRow As Integer
        For iRow = 0 To gv.RowCount - 1
            ' A missing model code is shown only as a column error, without the message box the
            ' other three checks show.
            If gv.GetRowCellValue(iRow, CONST_MODEL_CODE).ToString = String.Empty Then
                gv.FocusedRowHandle = iRow
                gv.SelectRow(iRow)
                gv.SetColumnError(gv.Columns(CONST_MODEL_CODE), My.Resources.msg_ENTER_ITEM_CODE, DXErrorProvider.ErrorType.Critical)
                gv.FocusedColumn = gv.Columns(CONST_MODEL_CODE)
                gv.Focus()
                Return -1
            Else
                ' Clearing the error when the check passes removes a marker left on this column by
                ' an earlier failed run.
                gv.SetColumnError(gv.Columns(CONST_MODEL_CODE), Nothing)
            End If
            If gv.GetRowCellValue(iRow, CONST_PICK_REQUIRED_QTY).ToString = String.Empty Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                gv.FocusedRowHandle = iRow
                gv.SelectRow(iRow)
                gv.SetColumnError(gv.Columns(CONST_PICK_REQUIRED_QTY), My.Resources.Msg_ENTER_REQUIRED_QTY, DXErrorProvider.ErrorType.Critical)
                gv.FocusedColumn = gv.Columns(CONST_PICK_REQUIRED_QTY)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(CONST_PICK_REQUIRED_QTY), Nothing)
            End If

            ' check if have invalid qty
            If GetDouble(gv.GetRowCellValue(iRow, CONST_DELIVERED_QTY)) <= 0 Then
                ' The test is <= 0, so a delivered quantity of zero fails as well as a negative
                ' one.
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_PICK_ENTER_POSITIVE_VALUE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                gv.FocusedRowHandle = iRow
                gv.SelectRow(iRow)
                gv.SetColumnError(gv.Columns(CONST_DELIVERED_QTY), My.Resources.Msg_PICK_ENTER_POSITIVE_VALUE, DXErrorProvider.ErrorType.Critical)
                gv.FocusedColumn = gv.Columns(CONST_DELIVERED_QTY)
                gv.Focus()

                Return -1
            Else
                gv.SetColumnError(gv.Columns(CONST_DELIVERED_QTY), Nothing)
            End If

            If gv.GetRowCellValue(iRow, CONST_STOCK_UOM).ToString = String.Empty Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_UOM_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                gv.FocusedRowHandle = iRow
                gv.SelectRow(iRow)
                gv.SetColumnError(gv.Columns(CONST_STOCK_UOM), My.Resources.Msg_UOM_NOT_FOUND, DXErrorProvider.ErrorType.Critical)
                gv.FocusedColumn = gv.Columns(CONST_STOCK_UOM)
                gv.Focus()

                Return -1
            Else
                gv.SetColumnError(gv.Columns(CONST_STOCK_UOM), Nothing)
            End If
        Next

        Return intResult
    End Function

    Protected Sub AutoPack()
        Dim iRow As Integer

        If VerifyStockPackListDetail() < 0 Then
            Exit Sub
        End If

        ' Commits any value still being edited in the grid cell, so the loop below reads the
        ' latest model codes.
        gv.PostEditor()

        ' get all required temporary package number like "PAC-01"
        Dim _dtPackTotal As New DataTable(CONST_STOCK_PACKING_CARTON)
        ' This table holds one row per distinct model code, paired with the package number given
        ' to it.
        _dtPackTotal.Columns.Add(CONST_STOCK_PACKING_MODEL_CODE)
        _dtPackTotal.Columns.Add(CONST_STOCK_PACKING_NO)

        ' set primary key
        Dim pk(1) As DataColumn
        pk(0) = _dtPackTotal.Columns(CONST_STOCK_PACKING_MODEL_CODE)
        ' With the model code as key, Rows.Find below can detect codes that already have a number.
        _dtPackTotal.PrimaryKey = pk

        ' The counter starts at 1 and ReturnPackageNo increments it through ByRef, so numbers
        ' follow the order in which each code first appears. For example, codes A, B, A give A the
        ' number ending -01 and B the one ending -02.
        Dim _iCurCount As Integer = 1
        For iRow = 0 To gv.RowCount - 1
            Dim _strModelCode As String = gv.GetRowCellValue(iRow, CONST_MODEL_CODE).ToString

            ' Codes that are blank or only whitespace get no package number.
            If _strModelCode.Trim <> String.Empty Then
                Dim dr As DataRow = _dtPackTotal.Rows.Find(_strModelCode)
                If dr Is Nothing Then
                    Dim _drNew As DataRow = _dtPackTotal.NewRow
                    _drNew(CONST_STOCK_PACKING_MODEL_CODE) = _strModelCode
                    _drNew(CONST_STOCK_PACKING_NO) = ReturnPackageNo(_iCurCount)

                    _dtPackTotal.Rows.Add(_drNew)
                End If
            End If
        Next

        For Each _drPack As DataRow In _dtPackTotal.Rows
            If Not _drPack.RowState = DataRowState.Deleted Then
                ' select matching item
                Dim _dra As DataRow() = m_dsSalesPackingDetail.Tables(0).Select("MODEL_CODE = '" & EscapeQuote(_drPack(CONST_STOCK_PACKING_MODEL_CODE).ToString) & "'")
                If Not _dra Is Nothing AndAlso _dra.Length > 0 Then
                    For Each dr1 As DataRow In _dra
                        If Not dr1.RowState = DataRowState.Deleted Then
                            ' Only detail rows with a blank package number are filled, so numbers
                            ' that were already set or edited are kept.
                            If GetString(dr1(CONST_STOCK_PACKING_NO)).Trim = String.Empty Then
                                dr1(CONST_STOCK_PACKING_NO) = _drPack(CONST_STOCK_PACKING_NO).ToString
                            End If
                        End If
                    Next
                End If
            End If
        Next

        ' refresh view
        If _dtPackTotal.Rows.Count > 0 Then
            ' The grid is refreshed only if at least one model code got a number.
            gv.RefreshData()
        End If
    End Sub

    ''' <summary>
    ''' Builds PackNoPrefix, then CONST_PACK, then a dash and the count, padding single-digit counts
    ''' with one leading zero: 1 gives "-01", 12 gives "-12". Increments the caller's counter as a
    ''' side effect.
    ''' </summary>
    Protected Function ReturnPackageNo(ByRef CurrentCount As Integer) As String
        Dim strCode As String = String.Empty

        If CStr(CurrentCount).Length > 1 Then
            strCode = PackNoPrefix & CONST_PACK & "-" & CurrentCount
        Else
            strCode = PackNoPrefix & CONST_PACK & "-" & StrDup(1, "0") & CurrentCount
        End If

        CurrentCount += 1

        Return strCode
    End Function

    ''' <summary>
    ''' Returns True when CheckAutoPick is off, when the SO number is blank, or when
    ''' IsAutoPickingNeed says no pick is needed. Returns False only when the pick itself fails,
    ''' after showing its error text.
    ''' </summary>
    Protected Function AutoPicking() As Boolean
        ' auto pick after detail saving
        If CheckAutoPick = False Then
            Return True
        End If

        Dim blnValue As Boolean = True

        If txtSoNo.Text.Trim <> String.Empty Then
            ' check if need available quantity. Go auto pick if it needed
            Dim objAutoPickInfo As New CheckAutoPickInfo
            objAutoPickInfo.strSoNO = txtSoNo.Text.Trim
            objAutoPickInfo.intCompanyID = Mycompany_ID

            Dim objComm As New SalesComm(myconn)
            Dim isNeed As Boolean = objComm.IsAutoPickingNeed(objAutoPickInfo)

            If isNeed Then
                ' run auto pick feature
                Dim objSalesPicking As clsNewSalesPicking
                ' The SO number and company ID are put into the result object's GetAutoPickInfo,
                ' which clsNewSalesPicking.AutoPicking reads and which carries strError back.
                Dim objAP As New clsNewSalesPicking.AutoPickingResult
                objAP.GetAutoPickInfo.intCompanyID = Mycompany_ID
                objAP.GetAutoPickInfo.strSoNO = txtSoNo.Text.Trim
                objSalesPicking = New clsNewSalesPicking(myconn)

                If objSalesPicking.AutoPicking(objAP) = False Then
                    ' false - appear pop up message
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, objAP.strError, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    ' quit from packing routine

                    Return False
                Else
                    Return True
                End If
            End If
        Else
            Return True
        End If

        Return blnValue
    End Function

    Private Sub cmdAutoPack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoPack.Click
        ' The grid is validated here before AutoPack is called, and AutoPack runs the same
        ' validation again on its own.
        If VerifyStockPackListDetail() < 0 Then
            Exit Sub
        End If

        AutoPack()
    End Sub

    Private Sub cmdASearch_Click(sender As System.Object, e As System.EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(sender)
    End Sub

    Private Sub cmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint.Click
        ' An intSalesID of -1 means no packing record is loaded, so there is nothing to preview.
        If intSalesID = -1 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        'Call previwe
        Dim objClsPreview As New clsPreviewSetting
        If objClsPreview.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.SalesPacking, intSalesID.ToString, LookAndFeel) = False Then
            ' The wait cursor is reset before the error box appears, so it does not stay on while
            ' the message is open.
            Me.Cursor = Cursors.Default
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, ResMan.GetString("msg_NO_TRANS_FOR_PREVIEW"), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Creates one table named "header" with thirteen columns. They are string-typed because
    ''' Columns.Add(name) sets no type. The table has no rows until SetHeaderData fills it.
    ''' </summary>
    Private Function BuildExportHeaderObject() As DataSet
        Dim ExportDs As New DataSet

        ExportDs.Tables.Add("header")

        ExportDs.Tables(0).Columns.Add("SALES_CODE")
        ExportDs.Tables(0).Columns.Add("SO_NO")
        ExportDs.Tables(0).Columns.Add("CUST_PO_NO")
        ExportDs.Tables(0).Columns.Add("CUSTOMER_NAME")
        ExportDs.Tables(0).Columns.Add("CUSTOMER_ADDR")
        ExportDs.Tables(0).Columns.Add("TELEPHONE_NO1")
        ExportDs.Tables(0).Columns.Add("FAX_NO1")
        ExportDs.Tables(0).Columns.Add("ATTENTION_TO")
        ExportDs.Tables(0).Columns.Add("SHIP_TO")
        ExportDs.Tables(0).Columns.Add("SHIP_TO_NAME")
        ExportDs.Tables(0).Columns.Add("SHIP_TO_ADDR")
        ExportDs.Tables(0).Columns.Add("TELEPHONE_NO2")
        ExportDs.Tables(0).Columns.Add("FAX_NO2")

        Return ExportDs
    End Function

    ''' <summary>
    ''' Expects the schema from BuildExportHeaderObject. The table is cleared first, so it always
    ''' ends with exactly one row. The DataSet passed in is changed in place and also returned.
    ''' </summary>
    Private Function SetHeaderData(ByRef ds As DataSet) As DataSet
        ds.Tables(0).Rows.Clear()

        Dim drNew As DataRow
        With ds.Tables(0)
            drNew = .NewRow
            'fill in the data here
            drNew("SALES_CODE") = glkSalesInCharge.EditValue.ToString
            drNew("SO_NO") = txtSoNo.Text.Trim
            drNew("CUST_PO_NO") = txtCustPo.Text.Trim
            drNew("CUSTOMER_NAME") = glkCustomer.EditValue.ToString
            drNew("CUSTOMER_ADDR") = MemoBillto.Text.Trim
            drNew("TELEPHONE_NO1") = txtCustTelNo.Text.Trim
            drNew("FAX_NO1") = txtFaxNo.Text.Trim
            drNew("ATTENTION_TO") = cboAttentionTo.Text.Trim
            ' SHIP_TO takes the text of MemoRemark.
            drNew("SHIP_TO") = MemoRemark.Text.Trim

            ' The four ship-to fields are copied from the bill-to values only when the
            ' same-as-billing box is checked. If it is unchecked, they stay DBNull.
            If ChkShipSameBill.Checked Then
                drNew("SHIP_TO_NAME") = glkCustomer.EditValue.ToString
                drNew("SHIP_TO_ADDR") = MemoBillto.Text.Trim
                drNew("TELEPHONE_NO2") = txtCustTelNo.Text.Trim
                drNew("FAX_NO2") = txtFaxNo.Text.Trim
            End If

            .Rows.Add(drNew)
        End With

        Return ds
    End Function

    ''' <summary>
    ''' Opens the extra-description dialog with the focused row's current description. The result
    ''' replaces that description unless the dialog was canceled.
    ''' </summary>
    Private Sub RepMoreDesc_Click(sender As System.Object, e As System.EventArgs) Handles RepMoreDesc.Click
        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            Dim objResult As New clsResultAddMoreDesc
            objResult.strPreviousDesc = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, CONST_MODEL_DESCRIPTION))
            objResult = clsAddMoreDesc.AddMoreDesc(objResult)

            If objResult.Canceled = False Then
                gv.SetRowCellValue(gv.FocusedRowHandle, CONST_MODEL_DESCRIPTION, objResult.strMoreDesc)
            End If
        End If
    End Sub

    Private Sub LayoutControlDocking_Load(sender As Object, e As System.EventArgs) Handles DockManager1.Load
        ' The dock layout is keyed by this form's name, the current user ID and the company ID.
        setDockPanel(DockPanelLeft, Me.Name, UDT.UserID, Mycompany_ID)
    End Sub

End Class
