' Sets up the two grid views of a stock report: a detail view and a main view. The detail view
' gets cleared group summaries, the default skin, drag-drop and column-width handlers, and a
' layout keyed by m_strReportType plus "-Child". The main view gets its own layout, then numeric
' display formats, locked column positions, footer sums and group sums on its quantity and amount
' columns. Precision comes from the shared globals gs_BaseQtyDecimalPlaceString and
' gs_CostDecimalPlaceString, and layouts are tied to gobj_CurrentUser.UserID and
' gs_ConnectionString. Column formatting runs after the FormatGridView calls, and FormatGdvGlobal
' runs last on the main view.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Drawing.Design

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Paint
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.Data

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Every column step looks the column up by field name first, so a column missing from the
    ''' bound data is skipped. Both views are dereferenced, so the caller passes both. The
    ''' parameters are never reassigned, so ByRef changes nothing for the caller.
    ''' </summary>
    Public Sub FormatReportGridViewIV005(ByRef maingridview As DevExpress.XtraGrid.Views.Grid.GridView,
                                         ByRef detailgridview As DevExpress.XtraGrid.Views.Grid.GridView)
        '####### Format GridView ######
        If Not detailgridview.Columns("InvTranID") Is Nothing Then
            ' When the detail view carries an InvTranID column, the LastModifiedDate column is
            ' hidden.
            detailgridview.Columns("LastModifiedDate").Visible = False
        End If

        '##### Format Detail GridView #####
        If Not detailgridview Is Nothing Then
            '### Clear
            detailgridview.GroupSummary.Clear()
            '### Detail
            Common.ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)
            '
            '## Layout
            AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop
            ' AddHandler adds a new subscription on each call. If this method runs twice on the
            ' same view, both handlers fire twice per event.
            AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged
            '
            '## Layout
            FormatGridView(detailgridview, m_strReportType & "-Child", gobj_CurrentUser.UserID, gs_ConnectionString)
        End If

        '##### Format MAIN GridView ######
        FormatGridView(maingridview, "IV005-Main", gobj_CurrentUser.UserID, gs_ConnectionString)

        '###### Set Main GridView Summary Default Panel #######
        maingridview.GroupSummary.Clear()
        ' The main view's group summaries were just cleared, but this Qty sum goes to the detail
        ' view, whose list was emptied near the top. A repeat call therefore does not stack
        ' duplicates. With a setting of n2, for example, a group total of 12.5 reads "Sum
        ' Qty:12.50".
        detailgridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Qty", Nothing, "Sum Qty:" & "{0:" & gs_BaseQtyDecimalPlaceString & "}") '- Sum StockCard.Qty


        'detailgridview
        If Not detailgridview.Columns("In_Qty") Is Nothing Then
            ' Of the detail columns formatted below, only In_Qty takes the base quantity
            ' precision; every other one uses the cost precision.
            detailgridview.Columns("In_Qty").DisplayFormat.FormatType = FormatType.Numeric
            ' The format is built by concatenation, so the global must hold a valid .NET numeric
            ' format specifier, or the cell text will not format as a number.
            detailgridview.Columns("In_Qty").DisplayFormat.FormatString = "{0:" & gs_BaseQtyDecimalPlaceString & "}"
        End If

        ' In_Cost gets a numeric format but, unlike the columns after it, stays movable.
        If Not detailgridview.Columns("In_Cost") Is Nothing Then
            detailgridview.Columns("In_Cost").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("In_Cost").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
        End If

        ' From here on, each detail column found also gets AllowMove set to False. The user then
        ' cannot drag it to another position, though other columns can still move around it.
        If Not detailgridview.Columns("In_Amount") Is Nothing Then
            detailgridview.Columns("In_Amount").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("In_Amount").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            detailgridview.Columns("In_Amount").OptionsColumn.AllowMove = False
            'v5.0
        End If

        ' Out_Qty is a quantity column but uses gs_CostDecimalPlaceString, so its decimals follow
        ' the cost setting.
        If Not detailgridview.Columns("Out_Qty") Is Nothing Then
            detailgridview.Columns("Out_Qty").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("Out_Qty").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            detailgridview.Columns("Out_Qty").OptionsColumn.AllowMove = False
            'v5.0
        End If

        If Not detailgridview.Columns("Out_Cost") Is Nothing Then
            detailgridview.Columns("Out_Cost").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("Out_Cost").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            detailgridview.Columns("Out_Cost").OptionsColumn.AllowMove = False
            'v5.0
        End If

        If Not detailgridview.Columns("Out_Amount") Is Nothing Then
            detailgridview.Columns("Out_Amount").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("Out_Amount").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            detailgridview.Columns("Out_Amount").OptionsColumn.AllowMove = False
            'v5.0
        End If

        ' Adjustment columns follow the same pattern: cost precision and a locked position.
        If Not detailgridview.Columns("Adj_Qty") Is Nothing Then
            detailgridview.Columns("Adj_Qty").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("Adj_Qty").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            detailgridview.Columns("Adj_Qty").OptionsColumn.AllowMove = False
            'v5.0
        End If

        If Not detailgridview.Columns("Adj_Cost") Is Nothing Then
            detailgridview.Columns("Adj_Cost").DisplayFormat.FormatType = FormatType.Numeric
            detailgridview.Columns("Adj_Cost").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            detailgridview.Columns("Adj_Cost").OptionsColumn.AllowMove = False
            'v5.0
        End If


        'maingridview
        If Not maingridview.Columns("Qty") Is Nothing Then
            ' Qty on the main view also uses the cost precision for cell display.
            maingridview.Columns("Qty").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Qty").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
        End If

        ' Group summaries bind by field name, so this Qty sum is added even when no Qty column
        ' exists. Its label uses the base quantity precision, not the cell format above.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "Qty", Nothing, "Sum Qty:" & "{0:" & gs_BaseQtyDecimalPlaceString & "}") '- Sum StockCard.Qty

        ' In_Qty is the only main-view column here formatted with the base quantity precision. It
        ' gets no locked position and no footer sum.
        If Not maingridview.Columns("In_Qty") Is Nothing Then
            maingridview.Columns("In_Qty").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("In_Qty").DisplayFormat.FormatString = "{0:" & gs_BaseQtyDecimalPlaceString & "}"
        End If

        If Not maingridview.Columns("Out_Qty") Is Nothing Then
            maingridview.Columns("Out_Qty").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Out_Qty").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            maingridview.Columns("Out_Qty").OptionsColumn.AllowMove = False
            'v5.0
            maingridview.Columns("Out_Qty").SummaryItem.FieldName = maingridview.Columns("Out_Qty").FieldName
            ' Setting FieldName to the column's own field makes the footer total sum that column's
            ' values.
            maingridview.Columns("Out_Qty").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ' Footer totals use a fixed n2 specifier, not the global precision. For example, cells
            ' showing 3 decimals that sum to 1234.5 appear in the footer as 1,234.50 under an
            ' en-US culture.
            maingridview.Columns("Out_Qty").SummaryItem.DisplayFormat = "{0:n2}"
        End If

        ' Adj_Qty and OB_Qty repeat the Out_Qty pattern: cost-precision cells, a locked position
        ' and a two-decimal footer sum.
        If Not maingridview.Columns("Adj_Qty") Is Nothing Then
            maingridview.Columns("Adj_Qty").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Adj_Qty").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            maingridview.Columns("Adj_Qty").OptionsColumn.AllowMove = False
            'v5.0
            maingridview.Columns("Adj_Qty").SummaryItem.FieldName = maingridview.Columns("Adj_Qty").FieldName
            maingridview.Columns("Adj_Qty").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("Adj_Qty").SummaryItem.DisplayFormat = "{0:n2}"
        End If

        If Not maingridview.Columns("OB_Qty") Is Nothing Then
            maingridview.Columns("OB_Qty").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("OB_Qty").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            maingridview.Columns("OB_Qty").OptionsColumn.AllowMove = False
            'v5.0
            maingridview.Columns("OB_Qty").SummaryItem.FieldName = maingridview.Columns("OB_Qty").FieldName
            maingridview.Columns("OB_Qty").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("OB_Qty").SummaryItem.DisplayFormat = "{0:n2}"
        End If

        ' The amount columns use the same pattern, so their cells and footers can show different
        ' decimal counts when the cost setting is not two places.
        If Not maingridview.Columns("Out_Amount") Is Nothing Then
            maingridview.Columns("Out_Amount").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Out_Amount").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            maingridview.Columns("Out_Amount").OptionsColumn.AllowMove = False
            'v5.0
            maingridview.Columns("Out_Amount").SummaryItem.FieldName = maingridview.Columns("Out_Amount").FieldName
            maingridview.Columns("Out_Amount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("Out_Amount").SummaryItem.DisplayFormat = "{0:n2}"
        End If

        If Not maingridview.Columns("Adj_Amount") Is Nothing Then
            maingridview.Columns("Adj_Amount").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("Adj_Amount").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            maingridview.Columns("Adj_Amount").OptionsColumn.AllowMove = False
            'v5.0
            maingridview.Columns("Adj_Amount").SummaryItem.FieldName = maingridview.Columns("Adj_Amount").FieldName
            maingridview.Columns("Adj_Amount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("Adj_Amount").SummaryItem.DisplayFormat = "{0:n2}"
        End If

        If Not maingridview.Columns("OB_Amount") Is Nothing Then
            maingridview.Columns("OB_Amount").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("OB_Amount").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            maingridview.Columns("OB_Amount").OptionsColumn.AllowMove = False
            'v5.0
            maingridview.Columns("OB_Amount").SummaryItem.FieldName = maingridview.Columns("OB_Amount").FieldName
            maingridview.Columns("OB_Amount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            maingridview.Columns("OB_Amount").SummaryItem.DisplayFormat = "{0:n2}"
        End If

        ' This group sum on In_Amount is registered before the column check, like the Qty sum, and
        ' labels each group "Sum:" with cost precision.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, "In_Amount", Nothing, "Sum:" & "{0:" & gs_CostDecimalPlaceString & "}")

        ' In_Amount is handled after the other amount columns, but it is configured the same way:
        ' cost format, fixed position and a footer sum.
        If Not maingridview.Columns("In_Amount") Is Nothing Then
            maingridview.Columns("In_Amount").DisplayFormat.FormatType = FormatType.Numeric
            maingridview.Columns("In_Amount").DisplayFormat.FormatString = "{0:" & gs_CostDecimalPlaceString & "}"
            'v5.0
            maingridview.Columns("In_Amount").OptionsColumn.AllowMove = False
            'v5.0
            maingridview.Columns("In_Amount").SummaryItem.FieldName = maingridview.Columns("In_Amount").FieldName
            maingridview.Columns("In_Amount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            ' The final FormatGdvGlobal call on the main view runs after all the column settings
            ' above.
            maingridview.Columns("In_Amount").SummaryItem.DisplayFormat = "{0:n2}"
        End If

        '## Layout
        FormatGdvGlobal(maingridview, "IV005-Main", gobj_CurrentUser.UserID, gs_ConnectionString)

    End Sub
End Class
