' Builds and manages a product's unit-of-measure matrix on the product form. LoadUOM sets up the
' form according to action, then GridViewFillUOM loads aUOM and UOMDoM (or creates empty tables
' for "INS"), and PopulateUOMMatrix turns them into a table in DsUOMMatrix that is bound to the
' grid. That table has a checkbox column, a description column and one column per unit code.
' SetValueOfUOM reads conversion factors from the checked row to rescale the stock-level boxes.
' GridViewFillUOM must run before PopulateUOMMatrix, because the matrix and the four unit labels
' depend on both datasets.
Imports System.Data.SqlClient
Partial Public Class XtraFrmProduct
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode compared against "INS", "UPD", "READ", "BUY" and "RIS"; it chooses the branch taken in
    ''' LoadUOM and GridViewFillUOM.
    ''' </summary>
    Private action As String
    ''' <summary>
    ''' Product row being edited; in BUY/RIS mode a blank item_code is replaced with a newly
    ''' generated id, so this row is changed.
    ''' </summary>
    Private siRow As DataRow
    ''' <summary>
    ''' aUOM lists the candidate units, one row each with DescUOM, UOM_Code, UOM_Qty, UOM_UDFP and
    ''' UOM_UDFV; a unit found in UOMDoM is shown ticked in the matrix.
    ''' </summary>
    Private aUOM As New DataSet, UOMDoM As New DataSet
    Private iQtyInSOUOM As Integer
    ''' <summary>
    ''' Decimal places used by SetValueOfUOM when it rescales the level values.
    ''' </summary>
    Private UOMrounding As Integer
    ''' <summary>The unit matrix the grid shows is the one the save reads (DsUOMMatrix).</summary>
    Private ReadOnly Property UOMMatrix As DataSet
        Get
            Return DsUOMMatrix
        End Get
    End Property

    ''' <summary>
    ''' Divides the max, min, reorder level and reorder quantity by the factor in the checked row's
    ''' column for the unit currently shown in lblMinUOM, then relabels all four with selectUOM. For
    ''' example, with factor 12, a max level of 120 becomes 10. It exits on a null or blank
    ''' selection, an empty matrix, no checked row, or a negative record position.
    ''' </summary>
    Private Sub SetValueOfUOM(ByVal selectUOM As String)
        If selectUOM IsNot Nothing Then
            If selectUOM.Trim = String.Empty Then Exit Sub
            If UOMMatrix.Tables.Count = 0 Then Exit Sub
            Dim selectRow() As DataRow
            'find the conversion for the UOM
            selectRow = UOMMatrix.Tables(0).Select("F_RowName=True")
            Dim UOM As Double
            If selectRow.Length > 0 Then
                ''find the Unit UOM
                If GetCurrentRecPosPOS() < 0 Then Exit Sub
                ' When no unit is labelled yet, the factor comes from selectUOM's own column.
                If lblMinUOM.Text.Trim = String.Empty Then lblMinUOM.Text = selectUOM
                UOM = Common.GetDouble(selectRow(0)(lblMinUOM.Text.Trim))
                ' Blank or non-numeric boxes are left unchanged.
                If txtMaxLevel.Text.Trim <> String.Empty Then If IsNumeric(txtMaxLevel.Text) Then txtMaxLevel.Text = Math.Round(txtMaxLevel.Text / UOM, UOMrounding)
                If txtMinLevel.Text.Trim <> String.Empty Then If IsNumeric(txtMinLevel.Text) Then txtMinLevel.Text = Math.Round(txtMinLevel.Text / UOM, UOMrounding)
                If txtReorderlvl.Text.Trim <> String.Empty Then If IsNumeric(txtReorderlvl.Text) Then txtReorderlvl.Text = Math.Round(txtReorderlvl.Text / UOM, UOMrounding)
                If txtReorderQty.Text.Trim <> String.Empty Then If IsNumeric(txtReorderQty.Text) Then txtReorderQty.Text = Math.Round(txtReorderQty.Text / UOM, UOMrounding)
                ' The labels change only after the division, so the next call converts from this
                ' unit.
                lblMinUOM.Text = selectUOM
                lblMaxUOM.Text = selectUOM
                lblReorderUOM.Text = selectUOM
                lblRQtyUOM.Text = selectUOM
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears both datasets, then refills them on one connection. aUOM receives the item's linked
    ''' single-quantity units plus every single-quantity unit in the company database; because UNION
    ''' ALL keeps duplicates, PopulateUOMMatrix skips repeated codes. UOMDoM receives the item's
    ''' asal_dom rows.
    ''' </summary>
    Private Sub FillAsalDOM()
        Dim da As New SqlClient.SqlDataAdapter
        aUOM.Tables.Clear()
        UOMDoM.Tables.Clear()
        ' The connection is opened before Try, and Finally closes it even if a Fill throws.
        oDB.OpenDB()
        Try
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = oDB.DBConnection
            da.SelectCommand.CommandType = CommandType.Text
            ' The same @item_code parameter serves both queries, because only CommandText changes
            ' between them.
            da.SelectCommand.Parameters.AddWithValue("@item_code", siRow("item_code").ToString)
            ' The company database name is concatenated into the SQL text; only the item code is
            ' passed as a parameter.
            da.SelectCommand.CommandText = "Select uom.* From asal_dom dom join uom uom ON uom.uom_code=dom.uom_code join item_uom iuom ON uom.uom_code=iuom.uom_code where iuom.item_code=@item_code and uom.uom_qty=1 union all select distinct * From " & DBCompany & ".dbo.uom where " & DBCompany & ".dbo.uom.uom_qty=1"
            da.Fill(aUOM, "UOM")
            da.SelectCommand.CommandText = "Select * From " & DBCompany & ".dbo.asal_dom dom join uom uom ON uom.uom_code=dom.uom_code JOIN item_uom iuom ON iuom.uom_code=dom.uom_code where dom.item_code=@item_code"
            da.Fill(UOMDoM, "ASAL_UOM")
        Finally
            oDB.CloseDB()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the matrix table from aUOM. The first pass adds one column and one row per unit
    ''' whose description is not blank and whose code is not already a column, puts UOM_Qty in that
    ''' unit's own column, and ticks the row when UOMDoM holds the code. For example, if PCS and BOX
    ''' are in aUOM and only BOX is in UOMDoM, two rows are added, BOX is ticked and the labels read
    ''' BOX.
    ''' </summary>
    Private Sub PopulateUOMMatrix()
        Dim Ronly As DataRow
        Dim dvData As DataView
        UOMMatrix.Tables.Clear()
        UOMMatrix.Tables.Add("UOMMatrix")
        UOMMatrix.Tables("UOMMatrix").Columns.Add("F_RowName")
        UOMMatrix.Tables("UOMMatrix").Columns("F_RowName").DataType = GetType(Boolean)
        UOMMatrix.Tables("UOMMatrix").Columns.Add("_UOM")

        If aUOM.Tables.Count > 0 Then
            If aUOM.Tables(0).Rows.Count > 0 Then
                For Each Ronly In aUOM.Tables(0).Rows
                    If Not Ronly.RowState = DataRowState.Deleted Then

                        ' The Contains check drops the duplicate codes that the union query can
                        ' return.
                        If Not Ronly.Item("DescUOM").ToString.Trim = String.Empty And Not UOMMatrix.Tables(0).Columns.Contains(Ronly.Item("UOM_Code").ToString) Then
                            Dim cl As New DataColumn
                            cl.ColumnName = Ronly.Item("UOM_Code").ToString
                            UOMMatrix.Tables(0).Columns.Add(cl)
                            Dim Rcol As DataRow = UOMMatrix.Tables(0).NewRow
                            Rcol.Item(1) = Ronly.Item("DescUOM").ToString
                            Rcol.Item(Ronly.Item("UOM_Code").ToString) = Ronly.Item("UOM_Qty").ToString

                            Dim retValue() As DataRow = UOMDoM.Tables(0).Select("UOM_Code='" & clsCommon.InsertStr(Ronly.Item("UOM_Code").ToString) & "'")
                            'set chk box to true
                            If retValue.Length > 0 Then
                                Rcol.Item("F_RowName") = True
                                ' When several units are ticked, the last one processed sets the
                                ' labels.
                                lblMinUOM.Text = Ronly.Item("UOM_Code").ToString 'set to minimum guideline
                                lblMaxUOM.Text = Ronly.Item("UOM_Code").ToString
                                lblRQtyUOM.Text = Ronly.Item("UOM_Code").ToString
                                lblReorderUOM.Text = Ronly.Item("UOM_Code").ToString
                            Else
                                Rcol.Item("F_RowName") = False
                            End If
                            UOMMatrix.Tables(0).Rows.Add(Rcol)

                        End If
                    End If
                Next

                ' The second pass needs all unit columns in place first. It writes each conversion
                ' value, rounded to g_DecimalPlace decimals, into the column named by UOM_UDFP.
                For Each Ronly In aUOM.Tables(0).Rows
                    If Not Ronly.RowState = DataRowState.Deleted Then
                        For Each Rcol As DataRow In UOMMatrix.Tables(0).Rows
                            If Not Rcol.RowState = DataRowState.Deleted Then
                                ' Rows are matched by description, so every matrix row with the
                                ' same _UOM text receives the value.
                                If Rcol.Item("_UOM").ToString = Ronly.Item("DescUOM").ToString Then
                                    Rcol.Item(Ronly.Item("UOM_UDFP").ToString) = Math.Round(Double.Parse(Ronly.Item("UOM_UDFV").ToString), g_DecimalPlace)
                                End If
                            End If
                        Next

                    End If

                Next
            End If
        End If

        'Create the CheckEdit repository item and embed it

        Me.GridViewUOMMatrix.Columns.Clear()
        ' Each checkbox change is posted at once through GridViewEditValueChange.
        Dim lc As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        AddHandler lc.EditValueChanged, AddressOf GridViewEditValueChange

        Dim dm As New DataViewManager(UOMMatrix)
        dvData = dm.CreateDataView(UOMMatrix.Tables("UOMMatrix"))

        ' Setting AllowNew to False stops the grid from offering a new-row line.
        dvData.AllowNew = False

        Me.GridCtrlUOMMatrix.RepositoryItems.Add(lc)

        'Link the control to the table
        Me.GridCtrlUOMMatrix.DataSource = dvData
        Me.GridViewUOMMatrix.BestFitColumns()
        'set the column to be displayed with the CheckEdit repository

        Me.GridViewUOMMatrix.Columns(0).ColumnEdit = lc
        Me.GridViewUOMMatrix.Columns(0).Width = 60
        Me.GridViewUOMMatrix.Columns(0).Caption = "Select"

        Me.GridViewUOMMatrix.Columns(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridViewUOMMatrix.Columns(0).AppearanceCell.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.GridViewUOMMatrix.Columns(1).OptionsColumn.ShowCaption = False
        Me.GridViewUOMMatrix.Columns(1).OptionsColumn.AllowEdit = False

    End Sub

    ''' <summary>
    ''' Commits the checkbox edit to its data row immediately, so F_RowName is current before focus
    ''' leaves the cell.
    ''' </summary>
    Private Sub GridViewEditValueChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.GridViewUOMMatrix.PostEditor()
    End Sub

    ''' <summary>
    ''' In "INS" mode it creates empty tables with the expected columns, so later code that reads
    ''' Tables(0) finds a table. "UPD", "READ" and "BUY" load from the database, and other modes
    ''' leave the datasets as they were. The labels are cleared here, and PopulateUOMMatrix later
    ''' sets them to the ticked unit.
    ''' </summary>
    Private Sub GridViewFillUOM()
        Dim newDS As DataSet
        Dim daUOMFill As New SqlClient.SqlDataAdapter
        newDS = New DataSet
        daUOMFill.SelectCommand = New SqlClient.SqlCommand
        If action = "INS" Then
            UOMDoM.Tables.Clear()
            UOMDoM.Tables.Add("oUOM")
            UOMDoM.Tables(0).Columns.Add("UOM_Code")
            UOMDoM.Tables(0).Columns.Add("UOM_Qty")
            UOMDoM.Tables(0).Columns.Add("BaseUOM")
            UOMDoM.Tables(0).AcceptChanges()
            aUOM.Tables.Clear()
            aUOM.Tables.Add("aUOM")
            aUOM.Tables(0).Columns.Add("F_RowName")
            aUOM.Tables(0).Columns.Add("DescUOM")
            aUOM.Tables(0).Columns.Add("UOM_Code")
            aUOM.Tables(0).Columns.Add("UOM_Qty")
            aUOM.Tables(0).Columns("UOM_Qty").DataType = GetType(Double)
            aUOM.AcceptChanges()

        ElseIf action = "UPD" Or action = "READ" Or action = "BUY" Then
            FillAsalDOM()
        End If
        UOMMatrixToDefOUTUOM()
        lblMinUOM.Text = String.Empty
        lblMaxUOM.Text = String.Empty
        lblRQtyUOM.Text = String.Empty
        lblReorderUOM.Text = String.Empty
    End Sub
    ''' <summary>
    ''' Adds the item only if it is missing, so a description repeated by the union query appears
    ''' once.
    ''' </summary>
    Private Sub FillUsingUOM(ByVal itemToAdd As String)
        If Not cmbDefOUTUOM.Properties.Items.Contains(itemToAdd) Then
            cmbDefOUTUOM.Properties.Items.Add(itemToAdd)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the default-out unit list from aUOM descriptions and restores the previous choice
    ''' if that description is still present. When aUOM has no rows, the list is left untouched.
    ''' </summary>
    Private Sub UOMMatrixToDefOUTUOM()
        If aUOM IsNot Nothing Then
            If aUOM.Tables(0).Rows.Count > 0 Then
                Call cmbDefOUTUOM.Properties.Items.Clear()
                ' The current text is captured before EditValue and Text are reset, because the
                ' reset erases it.
                Dim DefOUT As String = cmbDefOUTUOM.Text.Trim
                cmbDefOUTUOM.EditValue = Nothing
                cmbDefOUTUOM.Text = String.Empty
                Dim row As DataRow
                For Each row In aUOM.Tables(0).Rows
                    If Not row.RowState = DataRowState.Deleted Then
                        FillUsingUOM(row.Item("DescUOM").ToString)
                        If row.Item("DescUOM").ToString.Trim = DefOUT Then
                            cmbDefOUTUOM.EditValue = DefOUT
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focuses the item code, resets shelf life to 0, loads lookups and fills fields according to
    ''' action, then builds the unit data and matrix. In BUY/RIS mode the code box is disabled
    ''' whenever it holds a value.
    ''' </summary>
    Private Sub LoadUOM()
        txtItemCode.Select()
        txtItemCode.Focus()
        txtShelfLife.Text = "0"
        txtShelfLife.Properties.MaxLength = 12
        iQtyInSOUOM = CInt(txtShelfLife.Text)
        LoadLookups()
        If action = "INS" Then
            Me.Text = oLang.GetLocalizeText("New Product")
            LoadCustomerLinks()
            LoadSupplierLinks()
        ElseIf action = "UPD" Then
            Me.Text = oLang.GetLocalizeText("Update Product")
            txtItemCode.Text = siRow("item_code").ToString
            txtItemdesc.Text = siRow("ITEMDESCRIPTION").ToString
            txtItemSpec.Text = siRow("item_spec").ToString
            cmbItemCategory.EditValue = siRow("item_cat").ToString
            cmbItemGroup.EditValue = siRow("item_group").ToString
            FillProductDetails()
            LoadCustomerLinks()
            LoadSupplierLinks()
        ElseIf action = "BUY" Or action = "RIS" Then
            If action = "BUY" Then
                Me.Text = oLang.GetLocalizeText("Buy Product")
            ElseIf action = "RIS" Then
                Me.Text = oLang.GetLocalizeText("Create RIS for Product")
            End If
            If IsDBNull(siRow("item_code")) OrElse siRow("item_code").ToString.Trim = String.Empty Then
                ' A new id is generated for the item's type and stored back into siRow, so later
                ' reads of item_code see it.
                siRow("item_code") = Common.GetIDValue(oDB, "dbo.LastItemCode", siRow("item_Type").ToString, DBCompany)
                txtItemCode.Text = siRow("item_code").ToString
            Else
                txtItemCode.Text = siRow("item_code").ToString
                txtItemdesc.Text = siRow("ITEMDESCRIPTION").ToString
                txtItemSpec.Text = siRow("item_spec").ToString
                cmbItemCategory.EditValue = siRow("item_cat").ToString
                cmbItemGroup.EditValue = siRow("item_group").ToString
            End If

            If Not txtItemCode.Text.Trim = String.Empty Then
                txtItemCode.Enabled = False
            End If
            FillProductDetails()
            LoadCustomerLinks()
            LoadSupplierLinks()
        ElseIf action = "READ" Then
            Me.Text = oLang.GetLocalizeText("View Product")
        End If
        ' GridViewFillUOM must come first, because PopulateUOMMatrix reads the aUOM and UOMDoM it
        ' fills.
        GridViewFillUOM()
        PopulateUOMMatrix()
        cmdFillUOM.Enabled = False

        ' The setting is upper-cased, so "consign" in any case hides both link buttons.
        Dim package_type As String = My.Settings.package_module.ToUpper
        If package_type = "CONSIGN" Then
            cmdLinkToCustomer.Visible = False
            cmdLinkToSupp.Visible = False
        Else
            cmdLinkToCustomer.Visible = True
            cmdLinkToSupp.Visible = True

        End If

    End Sub

End Class
