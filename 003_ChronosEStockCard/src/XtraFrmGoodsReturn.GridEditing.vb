' Handles editing and form resets for goods returns. Return quantities typed into the gv grid are
' checked twice: in ValidatingEditor before the value is committed, including a serial-number
' check through clsNewGoodsReceiving, and again in CellValueChanged after it is committed. The
' other routines clear the reserve and supplier fields, lock the supplier controls while a PO
' number is entered, and filter a UOM lookup to the item on a given row. The last routine binds
' gvNonInventory to a view over the goods return detail table and formats its columns.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data
Imports System.Text
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors


Partial Public Class XtraFrmGoodsReturn
   Inherits DevExpress.XtraEditors.XtraForm

   ''' <summary>
   ''' Dataset field, set to Nothing when the supplier information is cleared.
   ''' </summary>
   Private ud As System.Data.DataSet


   ''' <summary>
   ''' Runs after a ReturnQty value is committed. A numeric value of zero or less shows an error and
   ''' empties the cell, while non-numeric or blank values are left as they are. For example,
   ''' entering -2 or 0 ends with an empty cell. Zero passes ValidatingEditor, which only rejects
   ''' values below zero, so it is caught only here.
   ''' </summary>
   Private Sub gv_CellValueChanged(ByVal o As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged
      If e.Column.FieldName = "ReturnQty" Then
         If IsNumeric(e.Value) Then
            If e.Value.ToString.Trim <> String.Empty Then
               If CDbl(e.Value) <= 0 Then
                  XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                  ' The value is written straight to the underlying DataRow, so RefreshRow is
                  ' needed before the grid shows the blank cell.
                  gv.GetDataRow(e.RowHandle).Item(TABLE_GOODSRETURNDETAIL_Col_ReturnQty) = DBNull.Value
                  gv.RefreshRow(e.RowHandle)
                  Exit Sub
               End If
            End If
         End If
      End If
   End Sub

   ''' <summary>
   ''' Runs before the edit is committed. Setting e.Valid to False keeps the editor open and shows
   ''' ErrorText. Only non-blank numeric values are checked, so blank or non-numeric input passes
   ''' this handler unchanged.
   ''' </summary>
   Private Sub gv_ValidatingEditor(ByVal o As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
      ' If return serialize goods, must check with Goods Receiving if there is some Serial No Over Return.
      If gv.FocusedColumn IsNot Nothing AndAlso gv.FocusedColumn.FieldName = TABLE_GOODSRETURNDETAIL_Col_ReturnQty Then
         If e.Value IsNot Nothing AndAlso e.Value.ToString.Trim <> String.Empty AndAlso IsNumeric(e.Value) Then
            If CDbl(e.Value) < 0 Then
               e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
               e.Valid = False
            End If

            'check if the goods return is a non serialize goods
            Dim objGoodsReceiving As New clsNewGoodsReceiving(pSystemType)
            ' The serial check runs even when the value was already flagged as negative. When both
            ' apply, this ErrorText replaces the negative-number message. The item code is trimmed
            ' here, but the serial number is passed as read.
            If objGoodsReceiving.IsSerialNoOverReturn(Common.GetString(gv.GetFocusedRowCellValue("ItemCode")).Trim, Common.GetString(gv.GetFocusedRowCellValue("SerialNumber")), Common.GetDouble(e.Value), SysConnectionString) Then
               e.ErrorText = "This Item Is Serialize Goods. If You Want Return, Please Confirm First Under [Goods Receiving] Page"
               e.Valid = False
            End If
         End If
      End If
   End Sub

   ''' <summary>
   ''' Clears all fifteen reserve inputs. The exception is the second date field, which is set to
   ''' today's date formatted with GS_SYSTEM_FORMAT_DATEFORMAT rather than left blank.
   ''' </summary>
   Protected Sub ClearReserveColValue()
      With Me
         .txtReserveCol1.Text = ""
         .txtReserveCol2.Text = ""
         .txtReserveCol3.Text = ""
         .txtReserveCol4.Text = ""
         .txtReserveCol5.Text = ""
         .txtReserveCol6.Text = ""
         .txtReserveCol7.Text = ""
         .txtReserveCol8.Text = ""
         .dtpReserveCol9.Text = String.Empty
         .dtpReserveCol10.Text = Format(Today, GS_SYSTEM_FORMAT_DATEFORMAT)
         .spnReserveCol11.Text = ""
         .spnReserveCol12.Text = ""
         .spnReserveCol13.Text = ""
         .spnReserveCol14.Text = ""
         .MemoReserveCol15.Text = ""

      End With
   End Sub

   ''' <summary>
   ''' A PO number that is blank or only whitespace enables the supplier, contact, address, cost
   ''' centre and shipping controls. Any other text disables all of them.
   ''' </summary>
   Protected Sub EnableOrDisableIfPONOExistsEnabele()
      Dim bEnabled As Boolean = True
      If txtPoNo.Text.Trim <> String.Empty Then
         bEnabled = False
      End If
      With Me
         .glkSupplier.Enabled = bEnabled
         .cmdSupplierFil.Enabled = bEnabled
         .cboAttentionTo.Enabled = bEnabled
         .txtSuppTelNo.Enabled = bEnabled
         .txtFaxNo.Enabled = bEnabled
         .MemoAddress.Enabled = bEnabled
         .glkCostCenter.Enabled = bEnabled
         .ChkShipSameBill.Enabled = bEnabled
      End With
   End Sub

   Protected Sub ClearSupplierInfo()
      With Me

         ' Each lookup is set to Nothing and then to an empty string, so it ends up holding an
         ' empty string.
         .glkSupplier.EditValue = Nothing
         .glkSupplier.EditValue = String.Empty
         .cboAttentionTo.EditValue = Nothing
         .cboAttentionTo.EditValue = String.Empty
         .txtFaxNo.Text = String.Empty
         .txtSuppTelNo.Text = String.Empty
         .MemoAddress.Text = String.Empty
         .glkCostCenter.EditValue = Nothing
         .glkCostCenter.EditValue = String.Empty
         .ChkShipSameBill.Checked = False
         .txtTxnNo.Text = String.Empty
         ' The ProcessNewValue handler is detached while TextEditStyle is reset to Standard, then
         ' attached again. If it was attached once before, it stays attached exactly once.
         RemoveHandler RepReason.ProcessNewValue, AddressOf RepReason_ProcessNewValue
         RepReason.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
         AddHandler RepReason.ProcessNewValue, AddressOf RepReason_ProcessNewValue
         .txtPoNo.Text = String.Empty
         .txtRevision.Text = String.Empty
         .ud = Nothing
         .txtStatus.Text = String.Empty
         ' The transaction date resets to today instead of being left empty.
         .dtTxnDate.EditValue = Today

      End With
   End Sub

   ''' <summary>
   ''' Limits the UOM lookup's view to rows whose ItemCode equals the encrypted form of the item
   ''' code on the given row. If the grid is empty, the handle is invalid or the item code is blank,
   ''' the previous filter stays in place. An IndexOutOfRangeException is swallowed and also leaves
   ''' the filter unchanged.
   ''' </summary>
   Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)
      Try
         If gv.RowCount > 0 Then
            If gv.IsValidRowHandle(Rowhandle) Then
               Dim ItemCode As String = String.Empty
               ItemCode = gv.GetRowCellValue(Rowhandle, TABLE_ITEM_Col_ItemCode).ToString.Trim
               If Not ItemCode.Trim.Equals(String.Empty) Then
                  ' The filter compares against the output of g_StrEncrypt, so the lookup's
                  ' ItemCode values must be held in that same form for any row to match.
                  RepSender.View.ActiveFilterString = "([ItemCode] = '" & g_StrEncrypt(ItemCode).Trim & "')"
               End If
            End If
         End If
      Catch ex As IndexOutOfRangeException

      End Try
   End Sub

   ''' <summary>
   ''' Creates a DataView of the goods return detail table through a new DataViewManager and binds
   ''' gcNonInventory to it. It then renames, wraps, sizes and date-formats the columns that exist
   ''' in the view.
   ''' </summary>
   Protected Sub AddFormatToGridColumnNonInventory()
      Dim dViewGoodsReturnDetail As DataView
      Dim dvmGoodsReturnDetail As New DataViewManager(m_dsGoodsReturnDetail)
      dViewGoodsReturnDetail = dvmGoodsReturnDetail.CreateDataView(m_dsGoodsReturnDetail.Tables(TABLE_GOODSRETURNDETAIL))

      gcNonInventory.DataSource = dViewGoodsReturnDetail

      With Me.gvNonInventory
         ' When the view has no columns, no formatting or edit settings are applied, but
         ' DoGridStandard still runs at the end.
         If .Columns.Count > 0 Then
            If .Columns.ColumnByFieldName(TABLE_GOODSRETURNDETAIL_Col_GoodsReturnNO) IsNot Nothing Then
               .Columns(TABLE_GOODSRETURNDETAIL_Col_GoodsReturnNO).Caption = "Txn.NO"
               ' Hides the row ID column and keeps the line number out of the customization form.
               ' These two columns are only touched when the GoodsReturnNO column exists.
               .Columns("GoodsReturnDetailRowID").Visible = False
               .Columns(TABLE_GOODSRETURNDETAIL_Col_LineNumber).OptionsColumn.ShowInCustomizationForm = False

            End If

            If .Columns.ColumnByFieldName(TABLE_GOODSRETURNDETAIL_Col_ItemCode) IsNot Nothing Then
               .Columns(TABLE_GOODSRETURNDETAIL_Col_ItemCode).OptionsColumn.ShowCaption = False

            End If

            If .Columns.ColumnByFieldName(TABLE_GOODSRETURNDETAIL_Col_ItemDesc) IsNot Nothing Then
               .Columns(TABLE_GOODSRETURNDETAIL_Col_ItemDesc).Caption = "Item Description"
               .Columns(TABLE_GOODSRETURNDETAIL_Col_ItemDesc).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap

            End If

            If .Columns.ColumnByFieldName(TABLE_GOODSRETURNDETAIL_Col_ReturnQty) IsNot Nothing Then
               ' ReturnQty gets a fixed width of 75 so it keeps that size when the grid adjusts
               ' its columns.
               .Columns(TABLE_GOODSRETURNDETAIL_Col_ReturnQty).OptionsColumn.FixedWidth = True
               .Columns(TABLE_GOODSRETURNDETAIL_Col_ReturnQty).Width = 75

            End If

            If .Columns.ColumnByFieldName(TABLE_GOODSRETURNDETAIL_Col_SerialNumber) IsNot Nothing Then
               .Columns(TABLE_GOODSRETURNDETAIL_Col_SerialNumber).Caption = "Serial No."
               .Columns(TABLE_GOODSRETURNDETAIL_Col_SerialNumber).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap

            End If

            If .Columns.ColumnByFieldName(TABLE_GOODSRETURNDETAIL_Col_Brand) IsNot Nothing Then
               .Columns(TABLE_GOODSRETURNDETAIL_Col_Brand).Caption = "Brand Name"
               .Columns(TABLE_GOODSRETURNDETAIL_Col_Brand).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap

            End If

            If .Columns.ColumnByFieldName(TABLE_GOODSRETURNDETAIL_Col_WarrantyExpireDate) IsNot Nothing Then
               .Columns(TABLE_GOODSRETURNDETAIL_Col_WarrantyExpireDate).Caption = "Warranty Exp. Date"
               .Columns(TABLE_GOODSRETURNDETAIL_Col_WarrantyExpireDate).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
               ' Both date columns display their values with GS_SYSTEM_FORMAT_DISPLAYDATEFORMAT.
               .Columns(TABLE_GOODSRETURNDETAIL_Col_WarrantyExpireDate).DisplayFormat.FormatType = FormatType.DateTime
               .Columns(TABLE_GOODSRETURNDETAIL_Col_WarrantyExpireDate).DisplayFormat.FormatString = GS_SYSTEM_FORMAT_DISPLAYDATEFORMAT

            End If

            If .Columns.ColumnByFieldName(TABLE_GOODSRETURNDETAIL_Col_ExpireDate) IsNot Nothing Then
               .Columns(TABLE_GOODSRETURNDETAIL_Col_ExpireDate).Caption = "Exp. Date"
               .Columns(TABLE_GOODSRETURNDETAIL_Col_ExpireDate).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
               .Columns(TABLE_GOODSRETURNDETAIL_Col_ExpireDate).DisplayFormat.FormatType = FormatType.DateTime
               .Columns(TABLE_GOODSRETURNDETAIL_Col_ExpireDate).DisplayFormat.FormatString = GS_SYSTEM_FORMAT_DISPLAYDATEFORMAT

            End If

            If .Columns.ColumnByFieldName(TABLE_GOODSRETURNDETAIL_Col_LotNumber) IsNot Nothing Then
               .Columns(TABLE_GOODSRETURNDETAIL_Col_LotNumber).Caption = "Lot No."
               .Columns(TABLE_GOODSRETURNDETAIL_Col_LotNumber).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap

            End If

            If .Columns.ColumnByFieldName(TABLE_GOODSRETURNDETAIL_Col_DivID) IsNot Nothing Then
               .Columns(TABLE_GOODSRETURNDETAIL_Col_DivID).Caption = "Car Plate"
               .Columns(TABLE_GOODSRETURNDETAIL_Col_DivID).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap

            End If

            ' After formatting, every column in gvNonInventory is made editable, including the
            ' hidden row ID column.
            For index As Integer = 0 To .Columns.Count - 1
               .Columns(index).OptionsColumn.AllowEdit = True
            Next

         End If
      End With

      ' Runs last, after binding and column setup, whether or not any columns were formatted.
      Common.DoGridStandard(gvNonInventory)

   End Sub

End Class
