' Runs the storage screen's item search and additional-info flow: the add-info dialog edits a
' shared additional-details dataset, and the screen then reads the item and UOM back from it and
' applies queued layout changes. A location search validates the inputs, hands the item, UOM,
' quantity and requirement flags to clsIN.SearchLocation, and redraws the result maps from the
' returned status. Store-task values are held as codes in the dataset but swapped to descriptions
' while the dialog is open and back to codes afterwards. The globals g_iSerialNoRequired and
' g_sLocationRequired are shared between the dialog, the search and the layout's LOCATION and
' SERIAL_NO fields.
Imports Chronos.DBOperation.clsIN
Imports Chronos.EStockCard.Common
Imports System.Threading.Thread
Imports Chronos.EStockCard.OperationCommon
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Applies each queued layout change in mLayoutControlValueListCH to LayoutControlINCustom and
    ''' then empties the list, even when it held nothing; cmdAddInfo_Click passes this list to the
    ''' add-info dialog and calls this method after the dialog closes.
    ''' </summary>
    Private Sub UpdateVariationsTextOnItem()
        ' Apply Variable Names Changes because field strLabelName has changed field must be in screen additional layout and exist
        If mLayoutControlValueListCH.Count <> 0 Then
            Dim AddLayoutControlClass As LayoutChangesDataStruc
            For Each AddLayoutControlClass In mLayoutControlValueListCH.Values
                ' strOperation is compared with the enum member's name as text, so an entry whose
                ' operation matches no name is skipped without error.
                Select Case AddLayoutControlClass.strOperation

                    Case enumReviseFieldOp.UPD_VARIATION_TEXT.ToString
                        If LayoutControlINCustom.GetControlByName(AddLayoutControlClass.strFieldName) IsNot Nothing Then
                            LayoutControlINCustom.GetItemByControl(LayoutControlINCustom.GetControlByName(AddLayoutControlClass.strFieldName)).Text = AddLayoutControlClass.strLabelName
                        End If
                    Case enumReviseFieldOp.ADD_VARIATION.ToString
                        ' Adding only happens when no control with that name exists yet, so a
                        ' repeated ADD entry for the same field creates just one control.
                        If LayoutControlINCustom.GetControlByName(AddLayoutControlClass.strFieldName) Is Nothing Then
                            UpdatePanelCustomization(AddLayoutControlClass.strFieldDataTypes, AddLayoutControlClass.strFieldName, AddLayoutControlClass.strLabelName, AddLayoutControlClass.bCompulsary)
                        End If
                    Case enumReviseFieldOp.REMOVE_VARIATION.ToString
                        If LayoutControlINCustom.GetControlByName(AddLayoutControlClass.strFieldName) IsNot Nothing Then
                            Dim iIndex As Integer = LayoutControlINCustom.Items.IndexOf(LayoutControlINCustom.GetItemByControl(LayoutControlINCustom.GetControlByName(AddLayoutControlClass.strFieldName)))
                            ' The IndexOf check only goes on when the item is in the layout's
                            ' Items collection.
                            If iIndex <> -1 Then
                                Dim item1 As DevExpress.XtraLayout.LayoutControlItem = LayoutControlINCustom.GetItemByControl(LayoutControlINCustom.GetControlByName(AddLayoutControlClass.strFieldName))
                                ' Detaching the control takes it off the form before its layout
                                ' item is removed from the group that holds it.
                                item1.Control.Parent = Nothing
                                If item1.Parent IsNot Nothing Then item1.Parent.Remove(item1)
                            End If
                        End If
                End Select
                AddLayoutControlClass = Nothing
            Next
        End If
        mLayoutControlValueListCH.Clear()
    End Sub

#Region "Need it for both menu item and toolbar button"

    ''' <summary>
    ''' Shared by the menu item and the toolbar button: fills the add-info dialog from the screen,
    ''' shows it modally, then copies the dataset, item, UOM, quantity and requirement flags back
    ''' and reloads the item from the dataset.
    ''' </summary>
    Private Sub cmdAddInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddInfo.Click
        Me.Cursor = Cursors.WaitCursor
        Dim oDR As DataRow()
        Dim frmAddInfo As New XtraFrmStorageAddInfo
        frmAddInfo.StartPosition = FormStartPosition.CenterScreen
        frmAddInfo.Size = StartUpSize
        frmAddInfo.WindowState = FormWindowState.Normal
        frmAddInfo.ItemCode = ItemLookupEdit.Text.Trim
        frmAddInfo.ItemUOM = itemUOMLookup.Text.Trim
        frmAddInfo.LayoutControlChangesList = mLayoutControlValueListCH
        ' Quantity is passed only when it parses, e.g. "12.5" gives 12.5, while "abc" or blank
        ' leaves StoreQty as the dialog sets it.
        If TxtQty.Text.Trim <> String.Empty AndAlso IsNumeric(TxtQty.Text) Then
            frmAddInfo.StoreQty = CDbl(TxtQty.Text)
        End If

        frmAddInfo.SerialNoRequired = g_iSerialNoRequired
        frmAddInfo.LocationRequired = g_sLocationRequired
        frmAddInfo.itemDataSet = g_dsItem
        frmAddInfo.ItemUOMDataset = g_dsItemUOM
        frmAddInfo.ItemPackingDataset = g_dsItemPacking

        If AdditionalDataSet.Tables.Count > 0 AndAlso AdditionalDataSet.Tables(0).Rows.Count > 0 Then
            Dim foundRows As DataRow()
            Dim drNext As DataRow
            ' Before the dialog opens, the first non-deleted LEVEL1 = 0 row whose STORETASK code
            ' yields a description is switched to that description; the loop stops after that row.
            foundRows = AdditionalDataSet.Tables(0).Select("LEVEL1 = 0")
            If foundRows.Length > 0 Then
                For Each drNext In foundRows
                    If drNext.RowState <> DataRowState.Deleted Then
                        Dim sTaskCode As String = String.Empty
                        sTaskCode = Common.GetTxnTaskDescFromCode(g_DBConfig, g_CompanyID, drNext("STORETASK").ToString)
                        If sTaskCode.Trim <> String.Empty Then
                            drNext("STORETASK") = sTaskCode
                            Exit For
                        End If
                    End If
                Next
            End If
            ' Existing rows open the dialog in "EDITfromUI" mode; an empty or table-less dataset
            ' opens it in "ADD" mode.
            frmAddInfo.TableMode = "EDITfromUI"
            frmAddInfo.AdditionalDataset = AdditionalDataSet
        Else
            frmAddInfo.AdditionalDataset = AdditionalDataSet
            frmAddInfo.TableMode = "ADD"
        End If

        frmAddInfo.ShowDialog()
        frmAddInfo.Dispose()

        AdditionalDataSet = frmAddInfo.AdditionalDataset
        ' Compulsory-field colours are redrawn from the returned dataset before queued layout
        ' changes are applied.
        CheckAndDrawCompulsaryFieldColor(Me.AdditionalDataSet, LayoutControlINCustom)
        UpdateVariationsTextOnItem()
        oDR = Me.AdditionalDataSet.Tables(0).Select("LEVEL1 = 0")
        If oDR.Length > 0 Then
            Dim InDR As DataRow
            ' Reverses the earlier swap: the first non-deleted LEVEL1 = 0 row has its STORETASK
            ' description turned back into a code, and the loop stops at that row whether or not a
            ' code was found, leaving the text unchanged when the lookup is empty.
            For Each InDR In oDR
                If InDR.RowState <> DataRowState.Deleted Then
                    Dim sTaskCode As String = String.Empty
                    sTaskCode = Common.GetTxnTaskCodeFromDesc(g_DBConfig, g_CompanyID, InDR("STORETASK").ToString, True)
                    If sTaskCode.Trim = String.Empty Then
                        Exit For
                    Else
                        InDR("STORETASK") = sTaskCode
                        Exit For
                    End If
                End If
            Next
        End If

        ShowAdditionalInfo()
        TxtQty.Text = frmAddInfo.StoreQty
        ItemLookupEdit.EditValue = frmAddInfo.ItemLookupEdit.EditValue
        itemUOMLookup.EditValue = frmAddInfo.ItemUOMLookup.EditValue
        g_iSerialNoRequired = frmAddInfo.SerialNoRequired
        g_sLocationRequired = frmAddInfo.LocationRequired

        ' The LOCATION and SERIAL_NO fields, when present in the custom layout, mirror the
        ' requirement flags the dialog returned.
        If LayoutControlINCustom.GetControlByName("LOCATION") IsNot Nothing Then
            DirectCast(LayoutControlINCustom.GetControlByName("LOCATION"), DevExpress.XtraEditors.TextEdit).Text = CStr(g_sLocationRequired)
        End If
        If LayoutControlINCustom.GetControlByName("SERIAL_NO") IsNot Nothing Then
            DirectCast(LayoutControlINCustom.GetControlByName("SERIAL_NO"), DevExpress.XtraEditors.TextEdit).Text = CStr(g_iSerialNoRequired)
        End If

        ' Runs last so the item, UOM and field values taken from the dataset override what was
        ' copied from the dialog.
        LoadItemFromAdditionalInfo()

        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Clone Additional Data Set"
    ''' <summary>
    ''' For each destination field row, finds the source column in table "AdditionalDetails" with
    ''' the same name, ignoring case, and copies row 0's value into VALUE; the source must hold that
    ''' table with at least one row whenever the destination has rows.
    ''' </summary>
    Private Sub CopyAdditionalValues(ByRef dsDestination As DataSet, ByVal dsSource As DataSet)
        If dsDestination.Tables.Count > 0 AndAlso dsDestination.Tables(0).Rows.Count > 0 Then
            ' Add Items Storage Tasks
            For Each drRow As DataRow In dsDestination.Tables(0).Rows
                For Each nColumnName As DataColumn In dsSource.Tables("AdditionalDetails").Columns
                    If drRow("fieldname").ToString.ToUpper = nColumnName.ColumnName.ToString.ToUpper Then
                        ' A non-empty store-task description is turned into its code, and the
                        ' field is left empty when no code matches, so VALUE never keeps an
                        ' unknown description.
                        If nColumnName.ColumnName.ToLower = "storetask" AndAlso dsSource.Tables("AdditionalDetails").Rows(0).Item(nColumnName).ToString.Trim <> String.Empty Then
                            Dim sTaskCode As String = String.Empty
                            sTaskCode = Common.GetTxnTaskCodeFromDesc(g_DBConfig, g_CompanyID, dsSource.Tables("AdditionalDetails").Rows(0).Item(nColumnName).ToString, True)
                            If sTaskCode.Trim <> String.Empty Then
                                drRow("VALUE") = sTaskCode
                            Else
                                drRow("VALUE") = String.Empty
                            End If
                        Else
                            drRow("VALUE") = dsSource.Tables("AdditionalDetails").Rows(0).Item(nColumnName).ToString
                        End If
                        Exit For
                    End If
                Next
            Next
        End If
        ' Runs even when nothing was copied, so the additional-info view always reflects the
        ' dataset.
        ShowAdditionalInfo()
    End Sub
#End Region


#Region "Load Item UOM and Qty from Search Grid"
    ''' <summary>
    ''' Returns False only when an ITEM field row exists but its item cannot be loaded; no dataset,
    ''' no rows or no ITEM row all return True and change nothing.
    ''' </summary>
    Private Function LoadItemFromAdditionalInfo() As Boolean
        Dim drResultRow() As DataRow
        Dim oPackingDataset As DataSet
        If AdditionalDataSet IsNot Nothing AndAlso AdditionalDataSet.Tables.Count > 0 AndAlso AdditionalDataSet.Tables(0).Rows.Count > 0 Then
            drResultRow = AdditionalDataSet.Tables(0).Select("FIELDNAME = 'ITEM'")
            If drResultRow.Length > 0 Then
                ' The stored ITEM value is passed through DecryptString before it is used as the
                ' item ID.
                oPackingDataset = LoadItemInfoByItemID(DecryptString(drResultRow(0)("VALUE").ToString))
                If oPackingDataset IsNot Nothing Then
                    ItemLookupEdit.EditValue = oPackingDataset.Tables("ITEM").Rows(0)("Code").ToString
                    ' Item and UOM are locked once set from the additional info, so the search
                    ' uses the item the fields describe.
                    ItemLookupEdit.Enabled = False

                    LoadPictureIntoBox(PicItem, ItemLookupEdit.EditValue.ToString.Trim, g_CompanyID, g_DBConfig, "ITEM")

                    itemUOMLookup.EditValue = oPackingDataset.Tables("ITEM_UOM").Rows(0)("UOM").ToString
                    itemUOMLookup.Enabled = False

                    ' Load Back Additional Personalized Field Value
                    CopyAdditionalValues(AdditionalDataSet, oPackingDataset)

                    ' Called after CopyAdditionalValues, which needs the ITEM row's loaded data as
                    ' its source.
                    SetDefaultItemUOMAndLookup()

                    If TryCast(LayoutControlINCustom.GetControlByName("MFG_DATE"), DevExpress.XtraEditors.TextEdit) IsNot Nothing Then
                        TryCast(LayoutControlINCustom.GetControlByName("MFG_DATE"), DevExpress.XtraEditors.TextEdit).Enabled = False
                    End If
                    ' A typed quantity is kept; only a blank one is filled from the third column
                    ' of the first returned table.
                    If TxtQty.Text.Trim = String.Empty Then
                        TxtQty.Text = oPackingDataset.Tables(0).Rows(0)(2).ToString
                    End If
                    TxtQty.Focus()
                    oPackingDataset = Nothing
                    drResultRow = Nothing
                    Return True
                Else
                    oPackingDataset = Nothing
                    drResultRow = Nothing
                    Return False
                End If
            End If
            drResultRow = Nothing
        End If
        Return True
    End Function


#End Region

#Region "Validate"
    ''' <summary>
    ''' Checks in order item, UOM, location setup, additional info and quantity, focusing the first
    ''' failing input and returning -1; when every check passes the function ends without a Return
    ''' and yields Integer's default 0, which cmdsearch_Click treats as passing.
    ''' </summary>
    Private Function ValidateSearchInput() As Integer
        If ItemLookupEdit.EditValue Is Nothing OrElse ItemLookupEdit.EditValue.ToString = String.Empty Then
            ItemLookupEdit.Focus()
            Return -1
        End If
        If itemUOMLookup.EditValue Is Nothing OrElse itemUOMLookup.EditValue.ToString = String.Empty Then
            itemUOMLookup.Focus()
            Return -1
        End If
        If IsEnoughLocation(g_DBConfig) = False Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_LOCATION_NOT_DEFINED, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End If
        If ValidateAdditionalInfo() = False Then Return -1

        ' Quantity examples: "" fails the first branch, "x" the second, and "0" or "-3" the third;
        ' "5" passes.
        If TxtQty.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_QUANTITY_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtQty.Focus()
            Me.Cursor = Cursors.Default
            Return -1
        ElseIf TxtQty.Text.Trim <> String.Empty AndAlso IsNumeric(TxtQty.Text) = False Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtQty.Focus()
            Me.Cursor = Cursors.Default
            Return -1
        ElseIf TxtQty.Text.Trim <> String.Empty AndAlso IsNumeric(TxtQty.Text) = True AndAlso CDbl(TxtQty.Text.Trim) <= 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtQty.Focus()
            Me.Cursor = Cursors.Default
            Return -1
        End If
    End Function
#End Region

#Region "Search Location"
    ''' <summary>
    ''' Runs a location search for the chosen item and quantity, then refreshes the result maps and
    ''' sets move mode from the status code.
    ''' </summary>
    Private Sub cmdsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsearch.Click
        If ValidateSearchInput() < 0 Then
            Exit Sub
        End If

        ' Earlier results are cleared before validation passes so stale locations are not shown
        ' with the new search.
        mSearchLocationList.Clear()
        MemoResult.Text = String.Empty

        Me.Cursor = Cursors.WaitCursor
        Dim srchParams As New SearchParams
        srchParams.ItemCode = ItemLookupEdit.EditValue.ToString
        srchParams.ItemUOM = itemUOMLookup.EditValue.ToString
        srchParams.LocationRequired = g_sLocationRequired
        srchParams.CompanyID = g_CompanyID
        srchParams.SerialNoRequired = g_iSerialNoRequired
        ' Safe to convert here because ValidateSearchInput has already rejected blank, non-numeric
        ' and non-positive quantities.
        srchParams.StoreQty = CDbl(TxtQty.Text)

        mSearchResult = New SearchResult
        mSearchResult.UserID = g_CurrentUser.UserID

        ' Save it for reload operation
        mSearchParamsForReload = srchParams

        ShowProgress()

        Status.SetProgressValue(25)
        Dim oInEngine As New clsIN
        ' SearchLocation fills mSearchResult using the search parameters and the current
        ' additional-details dataset.
        oInEngine.SearchLocation(srchParams, mSearchResult, AdditionalDataSet, g_DBConfig, Nothing)
        srchParams = Nothing

        If mSearchResult IsNot Nothing Then
            ' NO_PARAMETER_ENTERED leaves the sub here, before the result grid, the
            ' maps and move mode are refreshed.
            Select Case mSearchResult.ReturnStatusCode
                Case srchResult.NO_PARAMETER_ENTERED
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_SEARCH_WITHOUT_PARAMS, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Case srchResult.SUCCESS
                ' When the serial number is found at its last FIFO location, the returned item,
                ' base UOM and additional details replace the screen's values, and both
                ' requirement flags are forced to 1 so the maps draw that serial's location.
                Case srchResult.FOUND_SERIAL_NO_IN_LAST_LOC_FIFO
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_SEARCH_SERIAL_STORE_AT_LAST_PLACE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    If mSearchResult.ReturnDataSet.Tables.Contains("SERIAL_LOC") Then
                        CopyAdditionalValues(Me.AdditionalDataSet, mSearchResult.ReturnDataSet)
                        ItemLookupEdit.EditValue = mSearchResult.ReturnDataSet.Tables("ITEM").Rows(0)("CODE").ToString
                        itemUOMLookup.EditValue = mSearchResult.ReturnDataSet.Tables("BASE_UOM").Rows(0)("UOM").ToString
                        g_iSerialNoRequired = 1
                        g_sLocationRequired = 1
                    End If
            End Select

            MemoResult.Text = String.Empty

            GridCtrlLocationResult.DataSource = Nothing
            Status.SetProgressValue(50)
            Loadmapping(g_sLocationRequired)
        End If

        Status.SetProgressValue(75)
        ' The small map and the new-location grid are reloaded only while their layout items are
        ' visible.
        If LayoutControlItem7.IsHidden = False Then LoadMinMapping(g_sLocationRequired)
        If LayoutControlItemNewLocationMap.IsHidden = False Then LoadGridLocation(g_sLocationRequired)

        ' FIFO serial matches go to location selection; other codes strictly between 0 and
        ' FOUND_SERIAL_NO_IN_LAST_LOC_FIFO go straight to confirmation; all remaining codes leave
        ' move mode off.
        If mSearchResult.ReturnStatusCode = srchResult.FOUND_SERIAL_NO_IN_LAST_LOC_FIFO Then
            EnableMoveMode(True)
            cmdSelectLoc.Focus()
        ElseIf mSearchResult.ReturnStatusCode < srchResult.FOUND_SERIAL_NO_IN_LAST_LOC_FIFO AndAlso mSearchResult.ReturnStatusCode > 0 Then
            EnableMoveMode(True)
            cmdConfirm.Focus()
        Else
            EnableMoveMode(False)
        End If
        Status.SetProgressValue(75)
        EndProgress()

        Me.Cursor = Cursors.Default
    End Sub
#End Region
#Region "Initialize Screen"
    ''' <summary>
    ''' Prepares the screen: skin, tooltips, cleared inputs, the inventory item lookup, the result
    ''' grid and mapping structures, the customization permission and numeric-only UOM input.
    ''' </summary>
    Public Sub InitScreen()
        DefaultLookAndFeel1.LookAndFeel.SkinName = g_strSkinName
        DefaultLookAndFeel1.LookAndFeel.UseDefaultLookAndFeel = False
        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)
        ApplyDefaultSkinGridView(GridViewLocationResult, GridCtrlLocationResult, False, False)

        ' Tooltip texts are set from resources only for languages other than en-US.
        If My.Settings.language <> "en-US" Then
            sbCustomization.ToolTip = My.Resources.String_COM_cmdShowCustForm_ToolTip
            sbCustomization.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If

        ' Clearing comes before the lookups and grids are built so they start from an empty
        ' screen.
        ClearScreen()

        RenderItemLookupEdit(g_DBConfig, 1, g_CompanyID, ItemLookupEdit, ItemType.Inventory)

        LoadGridLocationResult()

        CreateLocationSerialMappingDatatable()

        PrepareNewLocSerialMapping()

        PrepareMinMaxMapping()

        ' The customization button follows the current user's permission to customize database
        ' fields in the UI.
        If CanUserCustomDBFieldInUI(g_CurrentUser) Then
            sbCustomization.Enabled = True
        Else
            sbCustomization.Enabled = False
        End If

        ' Restricts typing in txtBasedUOM through TextEdit_OnlyAllowNumber; InitScreen adds this
        ' handler each time it runs.
        AddHandler txtBasedUOM.KeyPress, AddressOf TextEdit_OnlyAllowNumber
        clsUpgradePadding.UpgradePad(Me, g_MasterDBConfig)

    End Sub
#End Region


End Class
