' Builds and manages the detail grid of invoice lines on this form, whose rows live in table 0 of
' m_dsSalesInvoiceDetail. AddFormatToGridColumn binds the grid to a view of that table, then sets
' captions, formats, visibility and editability on whichever columns exist. The other two methods
' only add rows to the same table with ImportRow, so the bound view shows them without rebinding.
' AddRecordIntoGridByItem fetches lines for one item and the selected customer, skips ones the
' grid already shows, and then recalculates the net amount.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Counter handed to GiveNumberToEachMasterRow each time item lines are fetched, before those
    ''' lines are imported.
    ''' </summary>
    Private m_intMasterRowNo As Integer

    Protected Sub AddFormatToGridColumn()
        Dim dvwMaterials As DataView = Nothing
        ' The grid is bound to a DataView made from the dataset's manager rather than to the table
        ' itself; rows imported into table 0 later still show through this view.
        Dim objDataView As New DataViewManager(m_dsSalesInvoiceDetail)
        dvwMaterials = objDataView.CreateDataView(m_dsSalesInvoiceDetail.Tables(0))

        gc.DataSource = dvwMaterials

        ' Each column is looked up by field name before it is touched, so a detail table lacking a
        ' field just skips its block instead of failing.
        If gv.Columns.Count > 0 Then
            If gv.Columns.ColumnByFieldName(cItem) IsNot Nothing Then
                ' The item column keeps its values but shows no header text.
                gv.Columns(cItem).OptionsColumn.ShowCaption = False
            End If
            If gv.Columns.ColumnByFieldName(cDesc) IsNot Nothing Then
                gv.Columns(cDesc).Caption = cItemDescription
                gv.Columns(cDesc).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If
            If gv.Columns.ColumnByFieldName(cUOMCode) IsNot Nothing Then
                gv.Columns(cUOMCode).OptionsColumn.FixedWidth = True
                ' Fixed width stops the grid's auto-sizing from widening or narrowing the UOM
                ' column.
                gv.Columns(cUOMCode).Width = 75
            End If
            If gv.Columns.ColumnByFieldName(cBatchNo) IsNot Nothing Then
                gv.Columns(cBatchNo).Caption = cEXPODN
                gv.Columns(cBatchNo).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If
            If gv.Columns.ColumnByFieldName(cSerialNo) IsNot Nothing Then
                ' Clearing ColumnEdit makes the grid fall back to its default editor; ReadOnly
                ' below also blocks typing into it.
                gv.Columns(cSerialNo).ColumnEdit = Nothing
                gv.Columns(cSerialNo).Caption = cSONo
                gv.Columns(cSerialNo).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(cSerialNo).OptionsColumn.ReadOnly = True
            End If

            ' Captions come from constants named after other fields, so the header text for a
            ' column is set by the constant and not by its field name.
            If gv.Columns.ColumnByFieldName(cSelectedQty) IsNot Nothing Then
                gv.Columns(cSelectedQty).Caption = cUnitPrice
                gv.Columns(cSelectedQty).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(cSelectedQty).DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns(cSelectedQty).DisplayFormat.FormatString = strFormatQty
            End If

            If gv.Columns.ColumnByFieldName(cUnitPrice) IsNot Nothing Then
                gv.Columns(cUnitPrice).Caption = cDiscount
                gv.Columns(cUnitPrice).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(cUnitPrice).DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns(cUnitPrice).DisplayFormat.FormatString = strFormatPrice
            End If

            If gv.Columns.ColumnByFieldName(cProjCode) IsNot Nothing Then
                gv.Columns(cProjCode).Caption = cSplDisc
                gv.Columns(cProjCode).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                ' A hidden column gets VisibleIndex -1 as well, which takes it out of the visible
                ' column order, not just out of view.
                gv.Columns(cProjCode).Visible = False
                gv.Columns(cProjCode).VisibleIndex = -1
            End If
            If gv.Columns.ColumnByFieldName(cDeptCode) IsNot Nothing Then
                gv.Columns(cDeptCode).Caption = cTax
                gv.Columns(cDeptCode).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(cDeptCode).Visible = False
                gv.Columns(cDeptCode).VisibleIndex = -1
            End If
            If gv.Columns.ColumnByFieldName(cDiscPercent) IsNot Nothing Then
                gv.Columns(cDiscPercent).Caption = cDeliveryCharges
                gv.Columns(cDiscPercent).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(cDiscPercent).Visible = False
                gv.Columns(cDiscPercent).VisibleIndex = -1
            End If
            If gv.Columns.ColumnByFieldName(cAmount) IsNot Nothing Then
                gv.Columns(cAmount).Caption = cGST
                gv.Columns(cAmount).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(cAmount).Visible = False
                gv.Columns(cAmount).VisibleIndex = -1

                gv.Columns(cAmount).DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns(cAmount).DisplayFormat.FormatString = strFormatPrice
                ' The footer text joins cTotal, the price format and five trailing spaces, e.g. a
                ' label followed by a formatted sum and then padding.
                gv.Columns(cAmount).SummaryItem.DisplayFormat = cTotal & strFormatPrice & Space(5)
            End If
            If gv.Columns.ColumnByFieldName(cUnitCost) IsNot Nothing Then
                gv.Columns(cUnitCost).Caption = cTaxCodeFromMaster
                gv.Columns(cUnitCost).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap

                gv.Columns(cUnitCost).DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns(cUnitCost).DisplayFormat.FormatString = strFormatPrice
                gv.Columns(cUnitCost).SummaryItem.DisplayFormat = cTotal & strFormatPrice & Space(5)
            End If
            If gv.Columns.ColumnByFieldName(cTotalUnitCost) IsNot Nothing Then
                gv.Columns(cTotalUnitCost).Caption = cTaxPercentage
                gv.Columns(cTotalUnitCost).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(cTotalUnitCost).DisplayFormat.FormatType = FormatType.Numeric
                ' This column uses the fixed numeric quantity format constant, not the
                ' strFormatQty or strFormatPrice strings used elsewhere.
                gv.Columns(cTotalUnitCost).DisplayFormat.FormatString = cFormatNumericQty
            End If
            If gv.Columns.ColumnByFieldName(cLCCost) IsNot Nothing Then
                gv.Columns(cLCCost).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If
            If gv.Columns.ColumnByFieldName(cTotalAmount) IsNot Nothing Then
                gv.Columns(cTotalAmount).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(cTotalAmount).DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns(cTotalAmount).DisplayFormat.FormatString = strFormatPrice
                gv.Columns(cTotalAmount).SummaryItem.DisplayFormat = cTotal & strFormatPrice & Space(5)
            End If
            If gv.Columns.ColumnByFieldName(cNettPrice) IsNot Nothing Then
                gv.Columns(cNettPrice).Caption = cUomCodePurchase
                ' Only the format type is set to date-time here; no format string is given.
                gv.Columns(cNettPrice).DisplayFormat.FormatType = FormatType.DateTime
                gv.Columns(cNettPrice).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(cNettPrice).Visible = False
                gv.Columns(cNettPrice).VisibleIndex = -1
            End If
            ' Each column is first made editable and then locked unless its field is in the list
            ' below, so only listed fields (prices, amounts, costs, FOC quantity, project and
            ' department codes and similar) stay editable.
            For intX As Int32 = 0 To gv.Columns.Count - 1
                gv.Columns(intX).OptionsColumn.AllowEdit = True
                If gv.Columns(intX).FieldName <> cUnitPrice And gv.Columns(intX).FieldName <> cSelectedQty And _
                 gv.Columns(intX).FieldName <> cAmount And gv.Columns(intX).FieldName <> cNettPrice And _
                gv.Columns(intX).FieldName <> cTotalUnitCost And gv.Columns(intX).FieldName <> cFOCQty And _
                gv.Columns(intX).FieldName <> cDiscPercent And gv.Columns(intX).FieldName <> cUnitCost And _
                gv.Columns(intX).FieldName <> cTotalAmount And gv.Columns(intX).FieldName <> cLCCost And _
                gv.Columns(intX).FieldName <> cProjCode And gv.Columns(intX).FieldName <> cDeptCode Then
                    gv.Columns(intX).OptionsColumn.AllowEdit = False
                End If
                'Non editable when edit mode
                If m_ScreenMode = ScreenMode.Edit Then
                    gv.Columns(cItem).OptionsColumn.AllowEdit = False
                Else
                    gv.Columns(cItem).OptionsColumn.AllowEdit = True
                End If
            Next
        End If
        ' Grid-wide standard settings are applied even when the view has no columns yet.
        DoGridStandard(gv)
    End Sub

    Protected Sub AddRecordIntoGridByItem(ByVal ValueToMap As String)

        Dim objSalesInvoice As New clsNewSalesInvoice(gBytLngCodeMalay)
        Dim dsSI As DataSet

        ' Looks up invoice detail lines for the given item code and the customer currently chosen
        ' in glkCustomer; EditValue must not be Nothing here or ToString fails.
        dsSI = objSalesInvoice.GetSalesInvoiceDetailsByItemCodeByCustomer( _
                gStrClientCode, ValueToMap, _
                 glkCustomer.EditValue.ToString, Nothing)

        ' Nothing is imported when the lookup returns no dataset, no table or no rows.
        If Not dsSI Is Nothing AndAlso dsSI.Tables.Count > 0 AndAlso dsSI.Tables(0).Rows.Count > 0 Then
            GiveNumberToEachMasterRow(dsSI, m_intMasterRowNo)
            Dim drSubDetail As DataRow = Nothing
            For Each drSubDetail In dsSI.Tables(0).Rows
                Dim iColIndex As Integer = -1
                ' LocateByValue searches the item column from row handle 0 and returns the first
                ' matching row handle, or an invalid handle when the item is not shown.
                iColIndex = gv.LocateByValue(0, gv.Columns(cItem), drSubDetail(cItemCode).ToString)
                ' An item not yet in the grid is always added.
                If Not gv.IsValidRowHandle(iColIndex) Then
                    m_dsSalesInvoiceDetail.Tables(0).ImportRow(drSubDetail)
                Else
                    ' For an item already in the grid, the fetched line is added only when its
                    ' representative UOM differs, compared trimmed and case-insensitively; e.g. a
                    ' grid row in PCS with a fetched line in BOX is imported, while a fetched line
                    ' in "pcs " is skipped. Only the first matching grid row is checked.
                    Dim StrGridItemUOMCode As String = gv.GetRowCellValue(iColIndex, gcItemUOM).ToString.Trim.ToUpper
                    If Not StrGridItemUOMCode.Equals(GetString(drSubDetail(cRepresentativeUOMCode)).ToUpper.Trim) Then
                        m_dsSalesInvoiceDetail.Tables(0).ImportRow(drSubDetail)
                    End If
                End If
            Next
        End If

        objSalesInvoice = Nothing

        ' Totals are recalculated after every call, even when no line was added.
        CalculateNetAmount(0)

    End Sub

    Protected Sub PopulateRowIntoSalesInvoiceDetail(ByVal ds As DataSet)

        ' Copies every non-deleted row of the given dataset's first table into the detail table; a
        ' null or empty dataset leaves it unchanged.
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Dim drDetail As DataRow = Nothing
            For Each drDetail In ds.Tables(0).Rows
                ' Deleted rows are skipped because ImportRow keeps a row's state, so a deleted
                ' source row would come in as deleted and its current values could not be read.
                If drDetail.RowState = DataRowState.Deleted Then
                    Continue For
                End If
                ' ImportRow copies values only for columns whose names match the detail table;
                ' other source columns are dropped.
                m_dsSalesInvoiceDetail.Tables(0).ImportRow(drDetail)
            Next

        End If

    End Sub

End Class
