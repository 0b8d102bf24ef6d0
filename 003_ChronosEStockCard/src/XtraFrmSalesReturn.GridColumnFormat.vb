' Sets up the sales return detail grid. It binds the grid to the first table of the detail
' dataset, then gives the known columns captions from resource strings, header word wrap, numeric
' formats and widths. Next it loads a label dataset through the shared Common routine and keeps it
' in a field. It scans that dataset's rows to collect the columns that must stay editable and the
' invoice codes that are finished. Each column is then made read-only unless it is a fixed key
' field or was collected from the label rows. Common grid standards are applied last, even when
' the grid has no columns.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable"

    ' Datasource of first tab

    Private m_dsSalesReturnDetailCloneLabel As DataSet
    ''' <summary>
    ''' Holds ReturnCode values from label rows whose ItemCode is not blank. The column loop in
    ''' AddFormatToGridColumn compares them with field names, so a column stays editable when its
    ''' field name equals one of them.
    ''' </summary>
    Private m_alMustFillColumn As New ArrayList
    ''' <summary>
    ''' Holds InvoiceCode values from label rows that have an invoice code and whose IsFinish value
    ''' converts to True. It is cleared and refilled on each call to AddFormatToGridColumn.
    ''' </summary>
    Private m_alReadOlyIf1stCol As New ArrayList

#End Region

#Region "Grid"

    ''' <summary>
    ''' Must run after m_dsSalesReturnDetail is filled, because the grid is rebound to its first
    ''' table at the start of every call.
    ''' </summary>
    Protected Sub AddFormatToGridColumn()

        ' Bind gridcontrol with the datasource

        Dim dataViewManager As New DataViewManager(m_dsSalesReturnDetail)
        ' The grid binds to a view created by the DataViewManager rather than to the table itself,
        ' so sorting and filtering in the grid do not reorder the table.
        Dim dataView As DataView = dataViewManager.CreateDataView(m_dsSalesReturnDetail.Tables(0))
        gc.DataSource = dataView

        ' Set gridview

        Dim i As Integer
        ' Columns exist only once binding has produced them. With none, all the column setup is
        ' skipped, but DoGridStandard below still runs.
        If gv.Columns.Count > 0 Then

            ' Every block checks ColumnByFieldName first, so a field that is missing from the data
            ' skips its settings instead of failing.
            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.IsFinishColumn.ToString) IsNot Nothing Then
                gv.Columns(XtraFrmSalesReturn_Fields.IsFinishColumn.ToString).OptionsColumn.ShowCaption = False
            End If

            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.ReturnCodeColumn.ToString) IsNot Nothing Then
                ' An empty caption here is a default, set before the label lookup further down is
                ' run against the same grid view.
                gv.Columns(XtraFrmSalesReturn_Fields.ReturnCodeColumn.ToString).Caption = ""
                gv.Columns(XtraFrmSalesReturn_Fields.ReturnCodeColumn.ToString).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.InvoiceCodeColumn.ToString) IsNot Nothing Then

                gv.Columns(XtraFrmSalesReturn_Fields.InvoiceCodeColumn.ToString).Caption = ""
                gv.Columns(XtraFrmSalesReturn_Fields.InvoiceCodeColumn.ToString).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap

                ' Visible False and VisibleIndex -1 take the column out of the header row.
                ' ShowInCustomizationForm keeps it in the column chooser so the user can show it
                ' again.
                gv.Columns(XtraFrmSalesReturn_Fields.InvoiceCodeColumn.ToString).Visible = False
                gv.Columns(XtraFrmSalesReturn_Fields.InvoiceCodeColumn.ToString).VisibleIndex = -1
                gv.Columns(XtraFrmSalesReturn_Fields.InvoiceCodeColumn.ToString).OptionsColumn.ShowInCustomizationForm = True
            End If


            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.POSTypeColumn.ToString) IsNot Nothing Then

                ' FixedWidth keeps the 75-pixel width when the view auto-sizes or the user drags
                ' other columns.
                gv.Columns(XtraFrmSalesReturn_Fields.POSTypeColumn.ToString).OptionsColumn.FixedWidth = True
                gv.Columns(XtraFrmSalesReturn_Fields.POSTypeColumn.ToString).Width = 75
            End If


            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.ReturnDateColumn.ToString) IsNot Nothing Then
                gv.Columns(XtraFrmSalesReturn_Fields.ReturnDateColumn.ToString).Caption = ResourcesLib.ResStr_SlsDate
                gv.Columns(XtraFrmSalesReturn_Fields.ReturnDateColumn.ToString).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap

            End If

            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.CustomerCodeColumn.ToString) IsNot Nothing Then
                gv.Columns(XtraFrmSalesReturn_Fields.CustomerCodeColumn.ToString).Caption = ResourcesLib.ResStr_CustomerCode
                gv.Columns(XtraFrmSalesReturn_Fields.CustomerCodeColumn.ToString).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap

            End If

            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.CustomerColumn.ToString) IsNot Nothing Then
                gv.Columns(XtraFrmSalesReturn_Fields.CustomerColumn.ToString).Caption = ResourcesLib.ResStr_Customer
                gv.Columns(XtraFrmSalesReturn_Fields.CustomerColumn.ToString).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap

            End If


            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.ItemCodeColumn.ToString) IsNot Nothing Then

                gv.Columns(XtraFrmSalesReturn_Fields.ItemCodeColumn.ToString).Caption = ResourcesLib.ResStr_Item

                gv.Columns(XtraFrmSalesReturn_Fields.ItemCodeColumn.ToString).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap

            End If

            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.UnitPriceColumn.ToString) IsNot Nothing Then
                gv.Columns(XtraFrmSalesReturn_Fields.UnitPriceColumn.ToString).Caption = ResourcesLib.ResStr_SlsUnitPrice
                gv.Columns(XtraFrmSalesReturn_Fields.UnitPriceColumn.ToString).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns(XtraFrmSalesReturn_Fields.UnitPriceColumn.ToString).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                ' Shares the numeric format constant with the total price column, so both money
                ' columns display alike.
                gv.Columns(XtraFrmSalesReturn_Fields.UnitPriceColumn.ToString).DisplayFormat.FormatString = gc_strNumericFormat_2Decimal
            End If

            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.TotalPriceColumn.ToString) IsNot Nothing Then
                gv.Columns(XtraFrmSalesReturn_Fields.TotalPriceColumn.ToString).Caption = ResourcesLib.ResStr_Amount
                gv.Columns(XtraFrmSalesReturn_Fields.TotalPriceColumn.ToString).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns(XtraFrmSalesReturn_Fields.TotalPriceColumn.ToString).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns(XtraFrmSalesReturn_Fields.TotalPriceColumn.ToString).DisplayFormat.FormatString = gc_strNumericFormat_2Decimal
            End If

            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.TotalGSTColumn.ToString) IsNot Nothing Then
                gv.Columns(XtraFrmSalesReturn_Fields.TotalGSTColumn.ToString).Caption = ResourcesLib.ResStr_SlsTotalTax
                gv.Columns(XtraFrmSalesReturn_Fields.TotalGSTColumn.ToString).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If gv.Columns.ColumnByFieldName(XtraFrmSalesReturn_Fields.NetTotalColumn.ToString) IsNot Nothing Then
                gv.Columns(XtraFrmSalesReturn_Fields.NetTotalColumn.ToString).Caption = ResourcesLib.ResStr_TotalAmt
                gv.Columns(XtraFrmSalesReturn_Fields.NetTotalColumn.ToString).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap

            End If

            ' Replace label in database according to current language and setting
            If m_dsSalesReturnDetailCloneLabel Is Nothing Then
                ' The first call stores the dataset returned by the lookup. Later calls pass that
                ' cached dataset back in and ignore the return value, so the field is assigned
                ' only once.
                m_dsSalesReturnDetailCloneLabel = Common.ReplaceGridColumnNameWithLookupSettingLabel(DBSetting, gv, EnterpriseLanguageID, m_dsSalesReturnDetailCloneLabel, True, Common.LabelSettingSet.Both)
            Else
                Common.ReplaceGridColumnNameWithLookupSettingLabel(DBSetting, gv, EnterpriseLanguageID, m_dsSalesReturnDetailCloneLabel, True, Common.LabelSettingSet.Both)
            End If

            ' Both lists are cleared before the rescan, so repeat calls do not pile up duplicate
            ' entries.
            m_alMustFillColumn.Clear()

            m_alReadOlyIf1stCol.Clear()

            ' Relies on the label dataset being set by the step above and having ItemCode,
            ' ReturnCode, InvoiceCode and IsFinish columns in its first table.
            For Each dr As DataRow In m_dsSalesReturnDetailCloneLabel.Tables(0).Rows

                ' Reading fields of a deleted row throws, so rows pending deletion are skipped.
                If dr.RowState <> DataRowState.Deleted Then

                    If Common.GetString(dr.Item(XtraFrmSalesReturn_Fields.ItemCodeColumn.ToString)).Trim <> String.Empty Then

                        m_alMustFillColumn.Add(Common.GetString(dr.Item(XtraFrmSalesReturn_Fields.ReturnCodeColumn.ToString)))

                        If Common.GetString(dr.Item(XtraFrmSalesReturn_Fields.InvoiceCodeColumn.ToString)).Trim <> String.Empty Then
                            ' CBool parses the text of IsFinish, so the value must convert to
                            ' Boolean, for example "True", "False" or a number where 0 means
                            ' False.
                            If CBool(Common.GetString(dr.Item(XtraFrmSalesReturn_Fields.IsFinishColumn.ToString))) Then
                                m_alReadOlyIf1stCol.Add(dr.Item(XtraFrmSalesReturn_Fields.InvoiceCodeColumn.ToString))
                            End If

                        End If

                    End If

                End If

            Next

            ' Each column is first made editable and then locked unless it passes the exclusion
            ' test. Columns dropped from the list in an earlier call therefore become read-only
            ' again.
            For i = 0 To gv.Columns.Count - 1

                gv.Columns(i).OptionsColumn.AllowEdit = True

                ' A column stays editable if its field name is one of the listed key fields or
                ' appears in m_alMustFillColumn. For example, a field not in the list and not
                ' collected from the label rows ends with AllowEdit False. The plain And evaluates
                ' every comparison, which has no side effects here.
                If Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.ReturnCodeColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.ReturnDateColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.CustomerColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.CustomerCodeColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.InvoiceCodeColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.ItemCodeColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.ItemDescColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.IsFinishColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.TaxAmtColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.LocalTaxAmtColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.TotalGSTColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.DOCodeColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.OutletCodeColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.POSTypeColumn.ToString And _
                        Not gv.Columns(i).FieldName = XtraFrmSalesReturn_Fields.POSNoColumn.ToString And _
                        Not m_alMustFillColumn.Contains(gv.Columns(i).FieldName) Then

                    gv.Columns(i).OptionsColumn.AllowEdit = False
                End If

            Next

            ' Called after editability is settled and before the return code override below.
            SetDisplayItemDetailsNullValue(gv)

            ' This runs after the loop, so it overrides the loop's result for ReturnCode. The
            ' return code is locked while editing an existing record and editable otherwise.
            ' Unlike the guarded blocks above, this lookup expects the ReturnCode column to exist
            ' whenever the grid has columns.
            If m_ScreenMode = ScreenMode.Edit Then
                gv.Columns(XtraFrmSalesReturn_Fields.ReturnCodeColumn.ToString).OptionsColumn.AllowEdit = False
            Else
                gv.Columns(XtraFrmSalesReturn_Fields.ReturnCodeColumn.ToString).OptionsColumn.AllowEdit = True
            End If

        End If

        ' Runs outside the column check, so the shared grid standards are applied on every call,
        ' even to an empty grid.
        Common.DoGridStandard(gv)

    End Sub

#End Region

End Class
