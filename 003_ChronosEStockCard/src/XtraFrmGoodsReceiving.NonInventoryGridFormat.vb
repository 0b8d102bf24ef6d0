' Binds the non-inventory goods receiving detail grid to a view over the form's detail dataset,
' then shapes its columns: captions, header word wrap, a fixed width, numeric display formats and
' which columns can be edited. Each setting is applied only when the bound table produced a column
' with that field name, so the same routine copes with tables that lack some fields. The partial
' class shares m_dsGoodsReceivingDetail, gcNonInventory and gvNonInventory with the rest of the
' form. The dataset must already hold the detail table before this runs, and Common.DoGridStandard
' is called last, after all per-column settings.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports System.Resources
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Win
Imports System.IO.Ports

Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

    Protected Sub AddFormatToGridNonInventoryColumn()

        Dim dviewGoodsReceivingDetail As DataView

        Dim dvmGoodsReceivingDetail As New DataViewManager(m_dsGoodsReceivingDetail)
        ' The table is found by the runtime type's full name as text, so the dataset needs a table
        ' named after this form class, namespace included; a form derived from this class would
        ' look for its own type name instead.
        dviewGoodsReceivingDetail = dvmGoodsReceivingDetail.CreateDataView(m_dsGoodsReceivingDetail.Tables(Me.GetType().ToString))
        ' Set before any column lookup, because every check below works against the columns the
        ' view holds after binding.
        gcNonInventory.DataSource = dviewGoodsReceivingDetail

        ' With no columns all formatting is skipped, but the DoGridStandard call at the end still
        ' runs.
        If gvNonInventory.Columns.Count > 0 Then


            ' Each block checks ColumnByFieldName first, so a field missing from the table leaves
            ' the grid unchanged instead of touching a column that is not there.
            If gvNonInventory.Columns.ColumnByFieldName("tranid") IsNot Nothing Then
                gvNonInventory.Columns.Item("tranid").Caption = "No"
                ' Hidden and also kept out of the customization form, so the user cannot bring it
                ' back through the column chooser.
                gvNonInventory.Columns.Item("tranid").Visible = False
                gvNonInventory.Columns.Item("tranid").OptionsColumn.ShowInCustomizationForm = False
            End If

            If gvNonInventory.Columns.ColumnByFieldName("linenum") IsNot Nothing Then
                ' Only the header caption is suppressed; the column itself stays visible.
                gvNonInventory.Columns.Item("linenum").OptionsColumn.ShowCaption = False
            End If

            If gvNonInventory.Columns.ColumnByFieldName("itemcode") IsNot Nothing Then
                gvNonInventory.Columns.Item("itemcode").Caption = "Item Code"
                gvNonInventory.Columns.Item("itemcode").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If gvNonInventory.Columns.ColumnByFieldName("categorycodes") IsNot Nothing Then
                gvNonInventory.Columns.Item("categorycodes").Caption = "Category"
                gvNonInventory.Columns.Item("categorycodes").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If gvNonInventory.Columns.ColumnByFieldName("MeasruementCode") IsNot Nothing Then
                ' FixedWidth holds the column at 75 so automatic column layout does not stretch or
                ' shrink it.
                gvNonInventory.Columns.Item("MeasruementCode").OptionsColumn.FixedWidth = True
                gvNonInventory.Columns.Item("MeasruementCode").Width = 75
            End If

            If gvNonInventory.Columns.ColumnByFieldName("ProductCode") IsNot Nothing Then
                gvNonInventory.Columns.Item("ProductCode").Caption = "Product Code"
                gvNonInventory.Columns.Item("ProductCode").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If
            If gvNonInventory.Columns.ColumnByFieldName("Description") IsNot Nothing Then
                gvNonInventory.Columns.Item("Description").Caption = "Description"
                gvNonInventory.Columns.Item("Description").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If
            If gvNonInventory.Columns.ColumnByFieldName("ReceivedQty") IsNot Nothing Then
                gvNonInventory.Columns.Item("ReceivedQty").Caption = "Received Qty"
                gvNonInventory.Columns.Item("ReceivedQty").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If
            If gvNonInventory.Columns.ColumnByFieldName("DeliveredQty") IsNot Nothing Then
                gvNonInventory.Columns.Item("DeliveredQty").Caption = "Delivered Qty"
                gvNonInventory.Columns.Item("DeliveredQty").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If
            If gvNonInventory.Columns.ColumnByFieldName("DeclarationQty") IsNot Nothing Then
                gvNonInventory.Columns.Item("DeclarationQty").Caption = "Declaration Qty"
                gvNonInventory.Columns.Item("DeclarationQty").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                ' The format string comes from poPro.FORMAT_STD_QTY, which AfterDeclarationQty and
                ' TotalCost also use, so changing it changes all three displays.
                gvNonInventory.Columns.Item("DeclarationQty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gvNonInventory.Columns.Item("DeclarationQty").DisplayFormat.FormatString = poPro.FORMAT_STD_QTY
            End If

            If gvNonInventory.Columns.ColumnByFieldName("AfterDeclarationQty") IsNot Nothing Then
                gvNonInventory.Columns.Item("AfterDeclarationQty").Caption = "After Declaration Qty"
                gvNonInventory.Columns.Item("AfterDeclarationQty").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gvNonInventory.Columns.Item("AfterDeclarationQty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gvNonInventory.Columns.Item("AfterDeclarationQty").DisplayFormat.FormatString = poPro.FORMAT_STD_QTY
            End If
            If gvNonInventory.Columns.ColumnByFieldName("Uomcode") IsNot Nothing Then
                gvNonInventory.Columns.Item("Uomcode").Caption = "Uom"
                gvNonInventory.Columns.Item("Uomcode").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gvNonInventory.Columns.Item("Uomcode").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
            End If
            If gvNonInventory.Columns.ColumnByFieldName("TotalCost") IsNot Nothing Then
                gvNonInventory.Columns.Item("TotalCost").Caption = "Total Cost"
                gvNonInventory.Columns.Item("TotalCost").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gvNonInventory.Columns.Item("TotalCost").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gvNonInventory.Columns.Item("TotalCost").DisplayFormat.FormatString = poPro.FORMAT_STD_QTY
            End If

            Dim i As Integer
            ' Makes every column read-only except the eleven field names listed, which keep
            ' whatever AllowEdit setting they already had; for example itemcode and ReceivedQty
            ' become read-only while taxcode is left as it was. The And operator evaluates every
            ' comparison on each pass.
            For i = 0 To gvNonInventory.Columns.Count - 1
                If gvNonInventory.Columns(i).FieldName <> "vendorcode" And gvNonInventory.Columns(i).FieldName <> "stationcode" And gvNonInventory.Columns(i).FieldName <> "documentstatuscode" And gvNonInventory.Columns(i).FieldName <> "whtaxgroupcode" And gvNonInventory.Columns(i).FieldName <> "whtaxclassescode" And gvNonInventory.Columns(i).FieldName <> "whtaxcode" And gvNonInventory.Columns(i).FieldName <> "taxgroupcode" And gvNonInventory.Columns(i).FieldName <> "wtaxclassescode" And gvNonInventory.Columns(i).FieldName <> "taxcode" And gvNonInventory.Columns(i).FieldName <> "isregistered" And gvNonInventory.Columns(i).FieldName <> "defaultwarehoucode" Then
                    gvNonInventory.Columns(i).OptionsColumn.AllowEdit = False
                End If
            Next

        End If
        ' Runs whether or not any columns were found, and only after all per-column settings
        ' above.
        Common.DoGridStandard(gvNonInventory)

    End Sub

End Class
