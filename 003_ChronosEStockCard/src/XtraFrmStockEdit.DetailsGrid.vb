' Sets up the stock edit form's details grid and its per-cell editors, and restores a dock panel's
' layout once docking has loaded. SetupDetailsGrid attaches drag-drop and column-width handlers,
' gives gvDetails readable captions and assigns combo-box editors to six value columns. The two
' CustomRowCellEdit handlers run per cell and give price and cost fields RepTextEdit. That
' per-cell editor takes precedence over a column's ColumnEdit, so UnitCost cells get the text
' editor even though the column is given a combo box. SetupDetailsGrid needs gvDetails to already
' hold every column it names.
Partial Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SetupDetailsGrid()
        ' Removing before adding leaves exactly one subscription, so calling SetupDetailsGrid more
        ' than once does not make HandleDoDragDrop run several times for a single drop.
        RemoveHandler gvDetails.DragObjectDrop, AddressOf HandleDoDragDrop
        AddHandler gvDetails.DragObjectDrop, AddressOf HandleDoDragDrop

        ' The same remove-then-add pairing keeps HandleColumnWidthChanged subscribed only once,
        ' however often setup runs.
        RemoveHandler gvDetails.ColumnWidthChanged, AddressOf HandleColumnWidthChanged
        AddHandler gvDetails.ColumnWidthChanged, AddressOf HandleColumnWidthChanged

        ' Columns are looked up by field name, so each name used in this method must exist as a
        ' column in gvDetails when it runs, and a renamed data field must be renamed here too.
        gvDetails.Columns("SheetNo").Caption = "Sheet No."
        gvDetails.Columns("TransID").Caption = "Trans ID"

        gvDetails.Columns("PrdID").Caption = "Product ID"
        gvDetails.Columns("PrdGrp").Caption = "Group"
        gvDetails.Columns("PrdGrpDesc").Caption = "Group Desc"
        gvDetails.Columns("PrdCat").Caption = "Category"
        gvDetails.Columns("PrdCatDesc").Caption = "Category Desc"
        gvDetails.Columns("PrdDept").Caption = "Department"
        gvDetails.Columns("PrdDeptDesc").Caption = "Department Desc"
        gvDetails.Columns("PrdDesc").Caption = "Product Desc"
        gvDetails.Columns("PrdMfcd").Caption = "Manufacture"
        gvDetails.Columns("PrdInd").Caption = "Brand"
        gvDetails.Columns("UOM").Caption = "Purchase Unit"
        gvDetails.Columns("InOut").Caption = "In/Out"
        gvDetails.Columns("TransNo").Caption = "Document No."
        gvDetails.Columns("CashCredit").Caption = "Cash/Credit"
        gvDetails.Columns("TransDesc").Caption = "Document Desc"
        gvDetails.Columns("TransDate").Caption = "Document Date"
        gvDetails.Columns("TransFrom").Caption = "Document From"
        gvDetails.Columns("TransTo").Caption = "Document To"
        gvDetails.Columns("TransMonth").Caption = "Document Month"
        gvDetails.Columns("TransYear").Caption = "Document Year"


        gvDetails.Columns("FrBalQty").Caption = "As At Beginning Qty"
        gvDetails.Columns("FrBalVal").Caption = "As At Beginning Cost"
        gvDetails.Columns("FrUnitCost").Caption = "As At Beginning Unit Cost"
        gvDetails.Columns("TransQty").Caption = "Document Quantity"
        gvDetails.Columns("UnitCost").Caption = "Unit Cost"
        gvDetails.Columns("GrLoc").Caption = "Goods Rec'd Location"
        gvDetails.Columns("NormQty").Caption = "Normal Sale Quantity"
        gvDetails.Columns("BotQty").Caption = "Bonus Out Quantity"
        gvDetails.Columns("BonusIn").Caption = "Bonus In Quantity"
        gvDetails.Columns("DOQty").Caption = "Delivery Quantity"
        gvDetails.Columns("GrQty").Caption = "Goods Rec'd Quantity"
        gvDetails.Columns("GrSR").Caption = "Sales Return Quantity"
        gvDetails.Columns("GrPR").Caption = "Purchase Return Quantity"
        gvDetails.Columns("GrICQty").Caption = "(+)InterCo Quantity"
        gvDetails.Columns("GrAQty").Caption = "(+)Adj Quantity"
        gvDetails.Columns("GrTQty").Caption = "(+)Transfer Quantity"
        gvDetails.Columns("OSAdvQty").Caption = "(+)OS Quantity"
        gvDetails.Columns("OtherInQty").Caption = "(+)Other Quantity"
        gvDetails.Columns("TrLoc").Caption = "Transfer Location"
        gvDetails.Columns("BotLoc").Caption = "Bonus Out Location"
        gvDetails.Columns("BonusInLoc").Caption = "Bonus In Location"
        gvDetails.Columns("DOLoc").Caption = "Delivery Location"
        gvDetails.Columns("GrRLoc").Caption = "Goods Rec'd Location"
        gvDetails.Columns("GrSRLoc").Caption = "Sales Return Location"
        gvDetails.Columns("PDCPRLoc").Caption = "PDC Pur/Ret Location"
        gvDetails.Columns("PDCReplaceLoc").Caption = "PDC Replace Location"
        gvDetails.Columns("GrPRLoc").Caption = "Purchase Return Location"
        gvDetails.Columns("PCNSMLLoc").Caption = "PCN/SMI Location"
        gvDetails.Columns("PNPLIABLoc").Caption = "(+) PNP/LIAB/INV-BHOLD"
        gvDetails.Columns("GrICLoc").Caption = "InterCo Location"
        gvDetails.Columns("GrALoc").Caption = "Adj Location"
        gvDetails.Columns("GrTRLoc").Caption = "Transfer Location"
        gvDetails.Columns("OSAILoc").Caption = "OSAI Location"
        gvDetails.Columns("OtherInLoc").Caption = "Other In Location"
        gvDetails.Columns("ICPurRetLoc").Caption = "InterCo Pur/Ret Location"
        gvDetails.Columns("OSAdvLoc").Caption = "OS Location"
        gvDetails.Columns("OtherOutLoc").Caption = "Other Out Location"
        gvDetails.Columns("DecimalPoint").Caption = "Decimal Place"
        gvDetails.Columns("CustName").Caption = "Customer Name"
        gvDetails.Columns("SuppName").Caption = "Supplier Name"
        gvDetails.Columns("RefNo").Caption = "Reference No."
        gvDetails.Columns("DONo").Caption = "Delivery No."
        gvDetails.Columns("OUPrice").Caption = "Our Price"
        gvDetails.Columns("UPrice").Caption = "Unit Price"
        gvDetails.Columns("TransCatType").Caption = "Trans Cat Type"
        gvDetails.Columns("ItemNo").Caption = "Sequence"
        gvDetails.Columns("BatchNo").Caption = "Batch No."
        gvDetails.Columns("ExpDate").Caption = "Expire Date"
        gvDetails.Columns("UPrice").Caption = "Unit Retail"
        gvDetails.Columns("CLCO").Caption = "C/L-"

        ' Only these six columns get combo-box editors through ColumnEdit. The UnitCost assignment
        ' is overridden cell by cell in gvDetails_CustomRowCellEdit, which gives those cells
        ' RepTextEdit instead.
        gvDetails.Columns("TransQty").ColumnEdit = RepComboBox1
        gvDetails.Columns("UnitCost").ColumnEdit = RepComboBox2
        gvDetails.Columns("NormQty").ColumnEdit = RepComboBox3
        gvDetails.Columns("BotQty").ColumnEdit = RepComboBox4
        gvDetails.Columns("BonusIn").ColumnEdit = RepComboBox5
        gvDetails.Columns("DOQty").ColumnEdit = RepComboBox6

        ' Hiding the group panel removes the header strip where users drag columns to group rows.
        gvDetails.OptionsView.ShowGroupPanel = False
    End Sub

    ''' <summary>
    ''' Raised for each cell the view needs an editor for. Setting e.RepositoryItem replaces the
    ''' column's editor for that cell only, and leaving it untouched keeps the column's ColumnEdit.
    ''' </summary>
    Private Sub gvDetails_CustomRowCellEdit(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvDetails.CustomRowCellEdit
        ' This reads as (e.Column Is Nothing) = False, so the event is skipped when no column is
        ' supplied and FieldName is never read from Nothing.
        If e.Column Is Nothing = False Then
            Select Case e.Column.FieldName
                ' For example, a UnitCost cell shows RepTextEdit rather than RepComboBox2, while a
                ' TransQty cell falls through the Select and keeps RepComboBox1.
                Case "UnitCost", "UPrice"
                    e.RepositoryItem = Me.RepTextEdit
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Applies the same per-cell override to the gvStockEdit grid, where the cost and price fields
    ''' are named NewUnitCost and NewUPrice.
    ''' </summary>
    Private Sub gvStockEdit_CustomRowCellEdit(ByVal c As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvStockEdit.CustomRowCellEdit
        If e.Column Is Nothing = False Then
            Select Case e.Column.FieldName
                Case "NewUnitCost", "NewUPrice"
                    e.RepositoryItem = Me.RepTextEdit
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Waiting for the Load event means dpFilter already belongs to a loaded dock manager when its
    ''' layout is restored. The form's Name and gUser.UserID are passed along with gSetting.
    ''' </summary>
    Private Sub DockManager1_Load(ByVal c As Object, ByVal e As EventArgs) Handles DockManager1.Load
        Call RestoreDockPanelLayout(dpFilter, Name, gUser.UserID, gSetting)
    End Sub

End Class
