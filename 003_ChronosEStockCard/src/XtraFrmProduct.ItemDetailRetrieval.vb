' The form fills the item editor from stored data: it binds the category and group lookups, copies
' one item record into the form's controls, and fills read-only packing and alternate-code grids.
' SetLookUpItemRetrieval binds the lookups with xCode as the value member, and GetItemDetail later
' sets those lookups' EditValue from the record's xItmCat and xItmGrp codes. GetItemDetail is
' keyed by arrColHeader("xItem"), while both grid loaders are keyed by txtItemCode. The loaded
' data sits in form-level datasets (objItemCategoryList, objItemGroupList, objItemList,
' objItemPackingList, objItemAlternate), and gv_ItemUOM is also updated. A separate recursive
' helper makes Enter act as Tab in text editors.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmProduct
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Function"

    Private Sub SetLookUpItemRetrieval()
        ' HideTextEditor removes the typing area, so a retrieval value can only be picked from the
        ' drop-down, not typed.
        CType(Me.cmbItemRetrieve.Properties, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

        '(4) For Lookup bind to combobox - ITEM CATEGORY
        objItemCategoryList = Common.LookupItemCategory(MainMdl.gCompanyDB, MainMdl.gBranchCode, True)

        Dim datarowItemCat As DataRow = Nothing

        ' The ID column is dropped before PopulateColumns so it does not show in the drop-down.
        ' The Contains check avoids an exception when the lookup result has no such column.
        If objItemCategoryList.Tables(0).Columns.Contains("xCatID") = True Then
            objItemCategoryList.Tables(0).Columns.Remove("xCatID")
        End If

        Me.cmbItemCategory.Properties.DataSource = objItemCategoryList.Tables(0)
        Me.cmbItemCategory.Properties.DisplayMember = "xCatName"
        Me.cmbItemCategory.Properties.ValueMember = "xCode"
        cmbItemCategory.Properties.PopulateColumns()
        MainMdl.DisplayAutoSuggest(cmbItemCategory)

        ' A blank row is inserted at index 0 of the bound table, giving the user an empty choice
        ' whose xCode is an empty string, so "no category" can be selected.
        datarowItemCat = objItemCategoryList.Tables(0).NewRow
        datarowItemCat.Item("xCatName") = String.Empty
        datarowItemCat.Item("xCode") = String.Empty
        objItemCategoryList.Tables(0).Rows.InsertAt(datarowItemCat, 0)

        '(5) For Lookup bind to combobox - ITEM GROUP
        objItemGroupList = Common.LookupItemGroup(MainMdl.gCompanyDB, MainMdl.gBranchCode, True)

        If objItemGroupList.Tables(0).Columns.Contains("xItmID") = True Then
            objItemGroupList.Tables(0).Columns.Remove("xItmID")
        End If

        Me.cmbItemGroup.Properties.DataSource = objItemGroupList.Tables(0)
        Me.cmbItemGroup.Properties.DisplayMember = "xItmName"
        Me.cmbItemGroup.Properties.ValueMember = "xCode"
        cmbItemGroup.Properties.PopulateColumns()
        MainMdl.DisplayAutoSuggest(cmbItemGroup)

        ' The same DataRow variable is reused for the group table's blank first row.
        datarowItemCat = objItemGroupList.Tables(0).NewRow
        datarowItemCat.Item("xItmName") = String.Empty
        datarowItemCat.Item("xCode") = String.Empty
        objItemGroupList.Tables(0).Rows.InsertAt(datarowItemCat, 0)
    End Sub

    Private Sub GetItemDetail()
        ' The method exits, leaving every control as it was, when the header's item ID is DBNull
        ' or empty.
        If Not Convert.IsDBNull(Me.arrColHeader.Item("xItem")) Then
            If Me.arrColHeader.Item("xItem").ToString = String.Empty Then Exit Sub

            ' CInt throws if the ID is not numeric text, for example "A12".
            objItemList = Common.LookupItemDetail(MainMdl.gCompanyDB, CInt(Me.arrColHeader.Item("xItem")))

            ' Only the first returned row is used. With zero rows nothing changes. Each field
            ' below is written only when non-empty, so a blank column keeps whatever the control
            ' already held.
            If objItemList.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = objItemList.Tables(0).Rows(0)

                If dr.Item("cItmType").ToString <> String.Empty Then
                    Me.cmbItemType.EditValue = CStr(dr.Item("cItmType").ToString).Trim
                End If

                If dr.Item("cItmLead").ToString <> String.Empty Then
                    Me.txtLeadTime.Text = dr.Item("cItmLead").ToString
                End If

                If dr.Item("cItmRetri").ToString <> String.Empty Then
                    ' SelectedItem takes the stored text as-is, so it must equal one of the
                    ' combo's item strings exactly.
                    Me.cmbItemRetrieve.SelectedItem = CStr(dr.Item("cItmRetri").ToString)
                End If

                If dr.Item("cItmShelf").ToString <> String.Empty Then
                    Me.txtShelfLife.Text = CStr(dr.Item("cItmShelf").ToString)
                    ' gv_ItemUOM is updated only inside the shelf-life branch, so a record with a
                    ' blank shelf life leaves it at its earlier value. CInt throws if cItmUOM is
                    ' DBNull here.
                    gv_ItemUOM = CInt(dr.Item("cItmUOM"))
                End If

                If dr.Item("cItmReorder").ToString <> String.Empty Then
                    Me.txtReorderlvl.Text = dr.Item("cItmReorder").ToString
                End If

                If dr.Item("cItmMinLevel").ToString <> String.Empty Then
                    Me.txtMinLevel.Text = dr.Item("cItmMinLevel").ToString
                End If

                If dr.Item("cItmMaxLevel").ToString <> String.Empty Then
                    Me.txtMaxLevel.Text = dr.Item("cItmMaxLevel").ToString
                End If

                If dr.Item("cItmReorderQty").ToString <> String.Empty Then
                    Me.txtReorderQty.Text = dr.Item("cItmReorderQty").ToString
                End If

                If dr.Item("cItmDim").ToString <> String.Empty Then
                    Me.txtItemDimension.Text = dr.Item("cItmDim").ToString
                End If

                If dr.Item("cItmManufacturer").ToString <> String.Empty Then

                    Me.txtItemManufacturer.Text = CStr(dr.Item("cItmManufacturer").ToString)
                End If

                If dr.Item("cItmGtin").ToString <> String.Empty Then
                    txtItemEpc.Text = dr.Item("cItmGtin").ToString
                End If

                If dr.Item("xSpec").ToString <> String.Empty Then
                    Me.txtItemSpec.Text = dr.Item("xSpec").ToString
                End If

                If dr.Item("xDesc").ToString <> String.Empty Then
                    Me.txtItemdesc.Text = dr.Item("xDesc").ToString
                End If

                If dr.Item("xItmGrp").ToString <> String.Empty Then
                    Me.cmbItemGroup.EditValue = dr.Item("xItmGrp").ToString
                End If

                If dr.Item("xItmCat").ToString <> String.Empty Then
                    Me.cmbItemCategory.EditValue = dr.Item("xItmCat").ToString
                End If

                If dr.Item("XImage").ToString <> String.Empty Then
                    ' XImage holds a numeric key that is converted to Int64 and passed to
                    ' GetImageBytes. When no bytes come back, PicItem keeps its current image.
                    Dim byteArray As Byte() = MainMdl.GetImageBytes(Convert.ToInt64(dr.Item("XImage").ToString))
                    Dim memStream As IO.MemoryStream
                    Dim pic As Image

                    If byteArray Is Nothing = False Then
                        memStream = New IO.MemoryStream(byteArray)
                        ' GDI+ needs the source stream to stay open for as long as the bitmap
                        ' lives, so memStream is not closed here.
                        pic = System.Drawing.Bitmap.FromStream(memStream)
                        Me.PicItem.Image = pic
                    End If

                End If

                ' Unlike the guarded fields, the supplier part number is assigned unconditionally
                ' through Common.GetString, so it is overwritten on every load.
                Me.txtSupplierPartNo.Text = Common.GetString(dr.Item("xSupParNo"))

                If dr.Item("ccustom1").ToString <> String.Empty Then
                    Me.txtItemWarranty.Text = dr.Item("ccustom1").ToString.Trim
                End If

                ' The default outbound UOM text is also assigned unconditionally through
                ' Common.GetString.
                Me.cmbDefOUTUOM.Text = Common.GetString(dr.Item("cdefUOM"))

                If dr.Item("cCustom2").ToString <> String.Empty Then
                    Me.reserve_col1.Text = dr.Item("cCustom2").ToString
                End If

                If dr.Item("cCustom3").ToString <> String.Empty Then
                    Me.reserve_col2.Text = dr.Item("cCustom3").ToString
                End If

                If dr.Item("cCustom4").ToString <> String.Empty Then
                    Me.reserve_col3.Text = dr.Item("cCustom4").ToString
                End If

                If dr.Item("cCustom5").ToString <> String.Empty Then
                    Me.reserve_col4.Text = dr.Item("cCustom5").ToString
                End If

                If dr.Item("cCustom6").ToString <> String.Empty Then
                    Me.reserve_col5.Text = dr.Item("cCustom6").ToString
                End If

                If dr.Item("cCustom7").ToString <> String.Empty Then
                    Me.reserve_col6.Text = dr.Item("cCustom7").ToString
                End If

                If dr.Item("cCustom8").ToString <> String.Empty Then
                    Me.reserve_col7.Text = dr.Item("cCustom8").ToString
                End If

                If dr.Item("cCustom9").ToString <> String.Empty Then
                    Me.reserve_col8.Text = dr.Item("cCustom9").ToString
                End If

                If dr.Item("cCustom10").ToString <> String.Empty Then
                    ' CBool on a string accepts "True"/"False" or numeric text: "1" gives True and
                    ' "0" gives False. Any other text throws InvalidCastException.
                    If CBool(dr.Item("cCustom10").ToString) = True Then
                        Me.reserve_col9.Checked = True
                    Else
                        Me.reserve_col9.Checked = False
                    End If
                End If

                If dr.Item("cCustom11").ToString <> String.Empty Then

                    If CBool(dr.Item("cCustom11").ToString) = True Then
                        Me.reserve_col10.Checked = True
                    Else
                        Me.reserve_col10.Checked = False
                    End If
                End If

                If dr.Item("cCustom12").ToString <> String.Empty Then
                    ' IsDate is checked first, so unparseable text leaves the date picker
                    ' untouched instead of making CDate throw.
                    If IsDate(dr.Item("cCustom12")) = True Then
                        Me.reserve_col11.DateTime = CDate(dr.Item("cCustom12"))
                    End If
                End If

                If dr.Item("cCustom13").ToString <> String.Empty Then
                    If IsDate(dr.Item("cCustom13")) = True Then
                        Me.reserve_col12.DateTime = CDate(dr.Item("cCustom13"))
                    End If
                End If

                If dr.Item("cCustom14").ToString <> String.Empty Then
                    ' CDec has no guard like the dates above, so non-numeric text throws here.
                    Me.reserve_col13.Value = CDec(dr.Item("cCustom14").ToString)
                End If

                If dr.Item("cCustom15").ToString <> String.Empty Then
                    Me.reserve_col14.Value = CDec(dr.Item("cCustom15").ToString)
                End If

                If dr.Item("cCustom16").ToString <> String.Empty Then
                    Me.reserve_col15.Text = dr.Item("cCustom16").ToString
                End If

                dr = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty item code still binds an empty table with the expected columns, so the grid shows
    ''' headers and the column indexes hidden below exist.
    ''' </summary>
    Private Sub GetItemPacking()
        If Me.txtItemCode.Text.Trim <> String.Empty Then

            objItemPackingList = Common.LookupItemPacking(MainMdl.gCompanyDB, Me.txtItemCode.Text, MainMdl.gBranchCode, False, Nothing)

            Dim newdv As DataView
            Dim mdv As DataViewManager

            ' The view is built over the table named ItemPackingList, so the lookup result must
            ' use that table name.
            mdv = New DataViewManager(objItemPackingList)
            newdv = mdv.CreateDataView(objItemPackingList.Tables("ItemPackingList"))
            ' The view is read-only: the grid cannot edit or delete packing rows.
            newdv.AllowDelete = False
            newdv.AllowEdit = False

            Me.GridCtrlPacking.DataSource = newdv

            Me.GridViewPacking.BestFitColumns()
            ' Columns are hidden by position. In the empty-table branch, indexes 0 and 3 are
            ' xPackID and nPackID, so the lookup's column order has to match for the same columns
            ' to be hidden.
            CType(Me.GridViewPacking.Columns(0), DevExpress.XtraGrid.Columns.GridColumn).Visible = False
            CType(Me.GridViewPacking.Columns(3), DevExpress.XtraGrid.Columns.GridColumn).Visible = False
        Else
            ' objItemPackingList must already exist here. Its tables are cleared and rebuilt with
            ' five columns, dropping any rows from a previous item.
            objItemPackingList.Tables.Clear()
            objItemPackingList.Tables.Add("ItemPackingList")
            objItemPackingList.Tables(0).Columns.Add("xPackID")
            objItemPackingList.Tables(0).Columns.Add("cDefQty")
            objItemPackingList.Tables(0).Columns.Add("xPackDes")
            objItemPackingList.Tables(0).Columns.Add("nPackID")
            objItemPackingList.Tables(0).Columns.Add("UOMName")


            Dim newdv As DataView
            Dim mdv As DataViewManager
            mdv = New DataViewManager(objItemPackingList)
            newdv = mdv.CreateDataView(objItemPackingList.Tables("ItemPackingList"))
            newdv.AllowDelete = False
            newdv.AllowEdit = False

            Me.GridCtrlPacking.DataSource = newdv

            Me.GridViewPacking.BestFitColumns()
            CType(Me.GridViewPacking.Columns(0), DevExpress.XtraGrid.Columns.GridColumn).Visible = False
            CType(Me.GridViewPacking.Columns(3), DevExpress.XtraGrid.Columns.GridColumn).Visible = False
        End If
    End Sub

    Private Sub GetItemAlternateCode()
        If Me.txtItemCode.Text.Trim <> String.Empty Then
            ' The trimmed item code is passed, and the result is expected to contain a table named
            ' ItemAlternateList.
            objItemAlternate = Common.LookupItemAlternate(MainMdl.gCompanyDB, Me.txtItemCode.Text.Trim, MainMdl.gBranchCode, False, Nothing)
            Dim newdv As DataView
            Dim mdv As DataViewManager

            mdv = New DataViewManager(objItemAlternate)
            newdv = mdv.CreateDataView(objItemAlternate.Tables("ItemAlternateList"))
            newdv.AllowDelete = False
            newdv.AllowEdit = False
            Me.GridCtrlItemAlt.DataSource = newdv
            Me.GridViewItemAlt.BestFitColumns()
            ' Indexes 0 and 3 correspond to xItem and xRemark in the empty-table layout built
            ' below.
            CType(Me.GridViewItemAlt.Columns(0), DevExpress.XtraGrid.Columns.GridColumn).Visible = False
            CType(Me.GridViewItemAlt.Columns(3), DevExpress.XtraGrid.Columns.GridColumn).Visible = False
        Else
            ' objItemAlternate must already exist here. It is reset to an empty four-column table
            ' so the grid keeps its layout with no rows.
            objItemAlternate.Tables.Clear()
            objItemAlternate.Tables.Add("ItemAlternateList")
            objItemAlternate.Tables(0).Columns.Add("xItem")
            objItemAlternate.Tables(0).Columns.Add("xAlter")
            objItemAlternate.Tables(0).Columns.Add("xFactor")
            objItemAlternate.Tables(0).Columns.Add("xRemark")

            Dim newdv As DataView
            Dim mdv As DataViewManager

            mdv = New DataViewManager(objItemAlternate)
            newdv = mdv.CreateDataView(objItemAlternate.Tables("ItemAlternateList"))
            newdv.AllowDelete = False
            newdv.AllowEdit = False

            Me.GridCtrlItemAlt.DataSource = newdv
            Me.GridViewItemAlt.BestFitColumns()
            CType(Me.GridViewItemAlt.Columns(0), DevExpress.XtraGrid.Columns.GridColumn).Visible = False
            CType(Me.GridViewItemAlt.Columns(3), DevExpress.XtraGrid.Columns.GridColumn).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The method walks the container's children and recurses only into GroupControls, so editors
    ''' inside other containers are not wired. DevExpress editors derived from TextEdit, such as
    ''' lookups and button edits, are matched by the TextEdit test. Calling it twice on the same
    ''' controls attaches the handler twice, sending two Tabs per Enter.
    ''' </summary>
    Private Sub EscapeAndEscapeButHowToPassTheEnableTabKeyCursor(ByRef c As Control)
        For Each ctrl As Control In c.Controls
            If TypeOf ctrl Is DevExpress.XtraEditors.GroupControl Then
                EscapeAndEscapeButHowToPassTheEnableTabKeyCursor(ctrl)
            ElseIf TypeOf ctrl Is DevExpress.XtraEditors.TextEdit Then
                AddHandler ctrl.KeyPress, AddressOf EnterToTab_KeyPress
            ElseIf TypeOf ctrl Is TextBox Then
                AddHandler ctrl.KeyPress, AddressOf EnterToTab_KeyPress
            End If
        Next
    End Sub

    Private Sub EnterToTab_KeyPress(ByVal c As Object, ByVal e As KeyPressEventArgs)
        ' Pressing Enter sends a Tab keystroke, moving focus to the next control in tab order.
        If e.KeyChar = Chr(Keys.Enter) Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    ''' <summary>
    ''' The code is upper-cased and trimmed, so " a" selects the A entry. Unknown codes leave the
    ''' combo unchanged, and a Nothing argument throws. The assigned strings must match the combo's
    ''' item text exactly, spelling included.
    ''' </summary>
    Private Sub SetCmbRetrieval(ByVal RetrieveCode As String)
        Select Case RetrieveCode.ToUpper.Trim
            Case "O"
                Me.cmbItemRetrieve.EditValue = "Online"
            Case "A"
                Me.cmbItemRetrieve.EditValue = "Alterternate"
            Case "F"
                Me.cmbItemRetrieve.EditValue = "Offline"
        End Select
    End Sub

#End Region

End Class
