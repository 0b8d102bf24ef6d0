' Copies filter values handed in by drill-down callers into the control's shared editors: the date
' editors updStartDate and updEndDate, plus cboSuppCust, ItemLookupEdit, cboUnitCost and
' cbPayment. There is one setter per report, and each writes to the editors directly. Setting
' EditValue selects a value, while Properties.NullText only changes the text shown while an editor
' holds no value. The two handlers on grid view gv run as rows are drawn: CellMerge joins equal
' item cells, and CustomRowCellEdit chooses which cells get RepButtonEdit based on
' m_strReportType. getGroupValue separately folds one column of a DataSet into a comma-separated
' string.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports eStockCardLanguage
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Walks the rows of the first table in order and builds a comma-separated list of the field's
    ''' values. The first row's value is always taken as is, even if blank. Each later row is
    ''' skipped when its value is blank or equals the value of the row just before it. An empty
    ''' table returns an empty string.
    ''' </summary>
    Private Function getGroupValue(ByVal ds As DataSet, ByVal strFieldName As String) As String
        Dim strRetn As String = ""

        For cnt As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If cnt = 0 Then
                strRetn = ds.Tables(0).Rows(cnt).Item(strFieldName).ToString
            Else
                ' The separator is added only when something is already in the result, so an
                ' empty first row does not hide the later values.
                If ds.Tables(0).Rows(cnt).Item(strFieldName).ToString <> String.Empty Then
                    ' Only neighbouring rows are compared, so duplicates are dropped only when
                    ' adjacent. For example, rows A, A, B, blank, B give "A, B, B", because the
                    ' last B's previous row is blank.
                    If ds.Tables(0).Rows(cnt - 1).Item(strFieldName).ToString <> ds.Tables(0).Rows(cnt).Item(strFieldName).ToString Then
                        If strRetn <> "" Then strRetn &= ", "
                        strRetn &= ds.Tables(0).Rows(cnt).Item(strFieldName).ToString
                    End If
                End If
            End If
        Next

        Return strRetn
    End Function

#Region "Detail by Customer"
    ''' <summary>
    ''' Only the placeholder text of cboSuppCust changes here, so the customer is displayed but not
    ''' selected as a filter value. The ByRef arguments are never written back.
    ''' </summary>
    Public Sub getRS007DetailsFilterValue(ByRef strCustomer As String, ByRef StartDate As String, ByRef EndDate As String)
        updStartDate.EditValue = StartDate
        updEndDate.EditValue = EndDate
        cboSuppCust.Properties.NullText = strCustomer
    End Sub
#End Region

    'Detail By Item
    Public Sub getRS013FilterValue(ByRef StartDate As String, ByRef EndDate As String, ByRef strItemCode As String, ByVal strCost As String)
        updStartDate.EditValue = StartDate
        updEndDate.EditValue = EndDate

        ' A blank item code or cost leaves the editor's current value untouched rather than
        ' clearing it.
        If strItemCode.Trim <> String.Empty Then
            ItemLookupEdit.EditValue = strItemCode
        End If

        If strCost.Trim <> String.Empty Then
            cboUnitCost.EditValue = strCost
        End If
    End Sub

#Region "Detail by Supplier"
    ''' <summary>
    ''' Same pattern as the item setter, but the name goes into cboSuppCust instead of
    ''' ItemLookupEdit.
    ''' </summary>
    Public Sub getRS019FilterValue(ByRef StartDate As String, ByRef EndDate As String, ByRef strCustomer As String, ByVal strCost As String)
        updStartDate.EditValue = StartDate
        updEndDate.EditValue = EndDate

        If strCustomer.Trim <> String.Empty Then
            cboSuppCust.EditValue = strCustomer
        End If

        If strCost.Trim <> String.Empty Then
            cboUnitCost.EditValue = strCost
        End If
    End Sub
#End Region

#Region "Sales Journal Report"


    Public Sub getSTRANS002FilterValue(ByRef StartDate As String, ByRef EndDate As String)
        updStartDate.EditValue = StartDate
        updEndDate.EditValue = EndDate

    End Sub

#End Region

#Region "Sales Distribution by Supplier"
    Public Sub getRS038DetailsFilterValue(ByRef StartDate As String, ByRef EndDate As String, ByRef strSupplier As String)
        updStartDate.EditValue = StartDate
        updEndDate.EditValue = EndDate
        ' The supplier is set in three ways: as EditValue when non-blank, as placeholder text, and
        ' as the editor's Text. The name therefore shows even if the lookup does not find it among
        ' its values.
        cboSuppCust.Focus()
        If strSupplier.Trim <> String.Empty Then
            cboSuppCust.EditValue = strSupplier
        End If

        cboSuppCust.Properties.NullText = strSupplier
        cboSuppCust.Text = strSupplier
    End Sub
#End Region

#Region "Sales by Salesperson Summary"
    ''' <summary>
    ''' The salesperson is shown as cboSuppCust placeholder text, so that editor is reused for a
    ''' third kind of name.
    ''' </summary>
    Public Sub getRS015DetailsFilterValue(ByRef StartDate As String, ByRef EndDate As String, ByRef strSalesperson As String)
        updStartDate.EditValue = StartDate
        updEndDate.EditValue = EndDate
        cboSuppCust.Properties.NullText = strSalesperson
    End Sub
#End Region

#Region "Sales by Item Summary"
    Public Sub getRS016DetailsFilterValue(ByRef StartDate As String, ByRef EndDate As String, ByRef strItem As String)
        updStartDate.EditValue = StartDate
        updEndDate.EditValue = EndDate
        ItemLookupEdit.Properties.NullText = strItem
    End Sub
#End Region

#Region "AR/AP Aging Summary"
    ''' <summary>
    ''' Sets no dates; only the placeholder texts of the name and payment editors change.
    ''' </summary>
    Public Sub getRS025FilterValue(ByRef strCust As String, ByRef strPayment As String)
        cboSuppCust.Properties.NullText = strCust
        cbPayment.Properties.NullText = strPayment
    End Sub
#End Region

#Region "Supplier Listing"
    Public Sub getRS028FilterValue(ByRef StartDate As String, ByRef EndDate As String, ByRef strSupp As String)
        updStartDate.EditValue = StartDate
        updEndDate.EditValue = EndDate
        cboSuppCust.Properties.NullText = strSupp
    End Sub
#End Region

#Region "Item Listing"
    Public Sub getRS029FilterValue(ByRef StartDate As String, ByRef EndDate As String, ByRef strItem As String)
        updStartDate.EditValue = StartDate
        updEndDate.EditValue = EndDate
        ' Sets the item both as placeholder and as selected value, so the name still shows if the
        ' lookup cannot match it.
        ItemLookupEdit.Properties.NullText = strItem
        ItemLookupEdit.EditValue = strItem
    End Sub
#End Region

#Region "Statement of Account"
    Public Sub getRS032FilterValue(ByRef strSupp As String, ByRef strPayment As String)
        cboSuppCust.Properties.NullText = strSupp
        cbPayment.Properties.NullText = strPayment
    End Sub
#End Region

    Private Sub gv_CellMerge(sender As Object, e As CellMergeEventArgs) Handles gv.CellMerge
        ' Negative row handles are not data rows, so they never take part in merging.
        If e.RowHandle1 < 0 Or e.RowHandle2 < 0 Then Return

        If e.Column.FieldName = "strItem" Then
            Dim view As GridView = CType(sender, GridView)
            Dim text1 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle1, e.Column))
            Dim text2 As String = Convert.ToString(view.GetRowCellValue(e.RowHandle2, e.Column))
            ' Cells merge only when their values' string forms are equal. Setting Handled makes
            ' this result replace the grid's own merge rule, but only for the strItem column;
            ' other columns keep default merging.
            e.Merge = (text1.ToString() = text2.ToString())
            e.Handled = True
        End If

    End Sub

    Private Sub gv_CustomRowCellEdit(sender As Object, e As CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        Dim strTxtReturn As String
        ' RepButtonEdit is assigned per report type and column to mark drill-down cells; cells
        ' with no assignment keep their normal editor. Negative row handles are excluded in every
        ' case.
        Select Case m_strReportType

            Case modMain.COMP_VEND_REPORT1
                If e.Column.FieldName <> "Customer" Or e.RowHandle < 0 Then Exit Sub

                Dim view As GridView = CType(sender, GridView)
                strTxtReturn = view.GetRowCellValue(e.RowHandle, view.Columns("CustomerId")).ToString
                e.RepositoryItem = RepButtonEdit

            Case modMain.COMP_VEND_REPORT6
                If e.Column.FieldName <> "Supplier" Or e.RowHandle < 0 Then Exit Sub

                Dim view As GridView = CType(sender, GridView)
                strTxtReturn = view.GetRowCellValue(e.RowHandle, view.Columns("SupplierId")).ToString
                e.RepositoryItem = RepButtonEdit

            Case modMain.COMP_VEND_REPORT8
                If e.Column.FieldName <> "Salesperson" Or e.RowHandle < 0 Then Exit Sub

                Dim view As GridView = CType(sender, GridView)
                strTxtReturn = view.GetRowCellValue(e.RowHandle, view.Columns("Salesperson")).ToString
                e.RepositoryItem = RepButtonEdit

            Case modMain.COMP_VEND_REPORT11
                ' Gives buttons to the CustSupp and ItemDef columns, and to any column whose
                ' FieldName is empty.
                If (e.Column.FieldName <> "CustSupp" And e.Column.FieldName <> "ItemDef" And e.Column.FieldName <> "") Or e.RowHandle < 0 Then Exit Sub

                Dim view As GridView = CType(sender, GridView)
                strTxtReturn = view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName)).ToString
                e.RepositoryItem = RepButtonEdit

            Case modMain.COMP_VEND_REPORT12
                ' This is the inverse of the previous case. Every column except Supplier, ItemDef
                ' and an empty FieldName qualifies, but only when its value is numeric and greater
                ' than zero. For example, "3.5" gets a button, while "0" or "abc" keep the plain
                ' editor.
                If e.Column.FieldName = "Supplier" Or e.Column.FieldName = "ItemDef" Or e.Column.FieldName = "" Or e.RowHandle < 0 Then Exit Sub

                Dim view As GridView = CType(sender, GridView)
                strTxtReturn = Common.GetString(view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName)))
                If IsNumeric(strTxtReturn) AndAlso CDbl(strTxtReturn) > 0 Then
                    e.RepositoryItem = RepButtonEdit
                End If

            Case modMain.COMP_VEND_REPORT14
                If e.Column.FieldName <> "Supplier" Or e.RowHandle < 0 Then Exit Sub

                Dim view As GridView = CType(sender, GridView)
                strTxtReturn = view.GetRowCellValue(e.RowHandle, view.Columns(e.Column.FieldName)).ToString
                ' Only Supplier cells whose value is not blank after trimming get the button.
                If strTxtReturn.Trim <> String.Empty Then
                    e.RepositoryItem = RepButtonEdit
                End If

        End Select
    End Sub

End Class
