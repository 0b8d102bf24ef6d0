' Resets a storage form and fills in item-dependent defaults. ClearScreen does a full reset: it
' reloads the custom-field definitions into mINFieldDataSet and then calls ResetINFields, which
' walks those rows to blank the matching controls on LayoutControlINCustom. ClearForNextQty clears
' only the quantity, search and location state and keeps the item, UOM, picture and custom fields.
' SetDefaultItemUOMAndLookup and SetDefaultItemPackingAndLookup read ItemLookupEdit, query through
' Common, bind the UOM lookup or packing combo, and copy item values into custom controls and
' SetFieldValue. The class-level fields below hold the state these routines share.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports Chronos.CPM.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Custom-field definition rows, one per dynamic control. ResetINFields reads its first table,
    ''' and ClearScreen replaces it with the result of Common.LookupINField before each reset.
    ''' </summary>
    Private mINFieldDataSet As New DataSet
    ''' <summary>
    ''' Written into one fixed custom TextEdit at the end of ResetINFields. Both clear routines set
    ''' it to 1.
    ''' </summary>
    Private mDefaultValue1 As Integer
    ''' <summary>
    ''' The partner of mDefaultValue1, written into a second fixed custom TextEdit. It is also set
    ''' to 1 by both clear routines.
    ''' </summary>
    Private mDefaultValue2 As Integer
    ''' <summary>
    ''' Holds the table bound to itemUOMLookup. It is rebuilt for every item, either from the item's
    ''' own UOMs or from the full UOM list.
    ''' </summary>
    Private mUOMDataSet As DataSet
    ''' <summary>
    ''' Holds the packing rows that fill the packing combo. ClearScreen empties it and
    ''' SetDefaultItemPackingAndLookup refills it.
    ''' </summary>
    Private mPackingDataSet As New DataSet
    Private mLocationList As ArrayList
    Private mSearchParams As SearchParams
    ''' <summary>
    ''' Blanks every custom control described by a live definition row, choosing the editor class
    ''' from a type column. It then writes mDefaultValue1/2 into two fixed controls. It reads
    ''' mINFieldDataSet, so that dataset must be loaded first, as ClearScreen does.
    ''' </summary>
    Private Sub ResetINFields()

        If mINFieldDataSet Is Nothing = False Then
            ' When the table is empty, the loop is skipped but the two default values below are
            ' still applied.
            If mINFieldDataSet.Tables(0).Rows.Count > 0 Then
                For Each itMainRow As DataRow In mINFieldDataSet.Tables(0).Rows
                    ' Deleted rows are skipped because reading fields from a deleted DataRow
                    ' throws DeletedRowInaccessibleException.
                    If itMainRow.RowState <> DataRowState.Deleted Then
                        ' Rows that name a control not present on the layout are ignored, so the
                        ' casts below only run on controls that exist.
                        If Me.LayoutControlINCustom.GetControlByName( _
                                    itMainRow(EncryptedStrings.Decrypt(809080)).ToString()) Is Nothing = False Then
                            ' The type column selects which editor class to cast to. Any type
                            ' value that matches no Case leaves its control untouched.
                            Select Case itMainRow(EncryptedStrings.Decrypt(809104)).ToString()
                                Case EncryptedStrings.Decrypt(809138)
                                    ' Inside this first type, a second column is compared against
                                    ' several values. Two of them mean a LookUpEdit, five mean a
                                    ' ComboBoxEdit, and anything else means a plain TextEdit.
                                    If itMainRow(EncryptedStrings.Decrypt(809154)).ToString() = EncryptedStrings.Decrypt(809178) _
                                    Or itMainRow(EncryptedStrings.Decrypt(809198)).ToString() = EncryptedStrings.Decrypt(809222) Then
                                        CType(Me.LayoutControlINCustom.GetControlByName( _
                                                   itMainRow(EncryptedStrings.Decrypt(809252)).ToString()), _
                                                        LookUpEdit).EditValue = Nothing
                                    ElseIf itMainRow(EncryptedStrings.Decrypt(809276)).ToString() = EncryptedStrings.Decrypt(809300) _
                                    Or itMainRow(EncryptedStrings.Decrypt(809330)).ToString() = EncryptedStrings.Decrypt(809354) _
                                    Or itMainRow(EncryptedStrings.Decrypt(809378)).ToString() = EncryptedStrings.Decrypt(809402) _
                                    Or itMainRow(EncryptedStrings.Decrypt(809420)).ToString() = EncryptedStrings.Decrypt(809444) _
                                    Or itMainRow(EncryptedStrings.Decrypt(809466)).ToString() = EncryptedStrings.Decrypt(809490) Then
                                        CType(Me.LayoutControlINCustom.GetControlByName( _
                                                   itMainRow(EncryptedStrings.Decrypt(809512)).ToString()), _
                                                        ComboBoxEdit).EditValue = Nothing
                                    Else
                                        ' Only this plain-text branch also sets Enabled, so these
                                        ' controls come back editable after a reset.
                                        CType(Me.LayoutControlINCustom.GetControlByName( _
                                                   itMainRow(EncryptedStrings.Decrypt(809536)).ToString()), _
                                                        TextEdit).EditValue = Nothing
                                        CType(Me.LayoutControlINCustom.GetControlByName( _
                                                   itMainRow(EncryptedStrings.Decrypt(809560)).ToString()), _
                                                        TextEdit).Enabled = True
                                    End If
                                Case EncryptedStrings.Decrypt(809584)
                                    CType(Me.LayoutControlINCustom.GetControlByName( _
                                               itMainRow(EncryptedStrings.Decrypt(809600)).ToString()), _
                                                    SpinEdit).EditValue = Nothing
                                Case EncryptedStrings.Decrypt(809624)
                                    CType(Me.LayoutControlINCustom.GetControlByName( _
                                               itMainRow(EncryptedStrings.Decrypt(809634)).ToString()), _
                                                    CheckEdit).EditValue = Nothing
                                Case EncryptedStrings.Decrypt(809658)
                                    CType(Me.LayoutControlINCustom.GetControlByName( _
                                               itMainRow(EncryptedStrings.Decrypt(809678)).ToString()), _
                                                    DateEdit).EditValue = Nothing
                            End Select
                        End If
                    End If
                Next
            End If
        End If

        ' These two fixed controls receive the defaults after the loop has blanked them. After
        ' ClearScreen, both show 1.
        If Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(809702)) Is Nothing = False Then
            CType(Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(809730)), _
                        TextEdit).EditValue = mDefaultValue1
        End If

        If Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(809758)) Is Nothing = False Then
            CType(Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(809790)), _
                        TextEdit).EditValue = mDefaultValue2
        End If

    End Sub
    ''' <summary>
    ''' Used by both clear routines to disable cmdConfirm until a new result exists.
    ''' </summary>
    Private Sub SetConfirmEnabled(ByVal enable As Boolean)
        Me.cmdConfirm.Enabled = enable
    End Sub


    ''' <summary>
    ''' Full reset for a new item. Unlike ClearForNextQty, it also clears the item, UOM, picture,
    ''' packing and custom fields.
    ''' </summary>
    Public Sub ClearScreen()

        ' Each reset starts a new search from a fresh SearchParams instance.
        mSearchParams = Nothing
        mSearchParams = New SearchParams


        ' The item editor ends holding an empty string. SetDefaultItemUOMAndLookup and
        ' SetDefaultItemPackingAndLookup both treat a blank trimmed value as no item and do
        ' nothing.
        Me.ItemLookupEdit.EditValue = Nothing
        Me.ItemLookupEdit.EditValue = String.Empty
        Me.ItemLookupEdit.Enabled = True
        Me.itemUOMLookup.EditValue = Nothing
        Me.itemUOMLookup.EditValue = String.Empty
        Me.itemUOMLookup.Enabled = True
        Me.txtBasedUOM.Text = String.Empty
        Me.TxtQty.Text = String.Empty
        Me.TxtQty.Enabled = True
        Me.MemoResult.Text = String.Empty
        Me.GridCtrlLocationResult.DataSource = Nothing
        ' Both defaults are set before ResetINFields runs, because that method reads them.
        mDefaultValue1 = 1
        mDefaultValue2 = 1

        ' The old definitions are disposed. The empty DataSet created next is immediately
        ' overwritten by the fresh Common.LookupINField result.
        Me.mINFieldDataSet.Dispose()
        Me.mINFieldDataSet = Nothing
        Me.mINFieldDataSet = New DataSet
        Me.mINFieldDataSet = Common.LookupINField(goDBCon.DBConnection, _CompanyID, False, False, True)
        ' Runs after the reload so that the controls it blanks match the definitions just loaded.
        ResetINFields()

        ' The map canvas loses its text boxes and lines and is repainted, and the location tabs
        ' are removed.
        Me.PCanvasMap.TextBoxes.Clear()
        Me.PCanvasMap.Lines.Clear()
        Me.PCanvasMap.Refresh()

        Me.LocationMap.XtraTabCtrlLocation.TabPages.Clear()
        mLocationList = Nothing
        mLocationList = New ArrayList
        SetConfirmEnabled(False)
        ResetLocationResult()
        ' Lines are cleared a second time, after ResetLocationResult has run.
        Me.PCanvasMap.Lines.Clear()
        Me.PicItem.EditValue = Nothing

        ' Leaves an empty packing dataset until SetDefaultItemPackingAndLookup loads rows for the
        ' next item.
        Me.mPackingDataSet.Dispose()
        Me.mPackingDataSet = Nothing
        Me.mPackingDataSet = New DataSet
    End Sub
    ''' <summary>
    ''' Lighter reset between quantities for the same item. It keeps the item, UOM, base UOM, custom
    ''' fields, picture and packing, and returns focus to TxtQty. It does not call ResetINFields, so
    ''' setting mDefaultValue1/2 to 1 here does not change the custom controls.
    ''' </summary>
    Private Sub ClearForNextQty()


        'no clear itemcode
        Me.mSearchParams = Nothing
        Me.mSearchParams = New SearchParams

        'no clear item uom

        Me.TxtQty.Text = String.Empty
        Me.TxtQty.Enabled = True
        Me.MemoResult.Text = String.Empty
        Me.GridCtrlLocationResult.DataSource = Nothing
        mDefaultValue1 = 1
        mDefaultValue2 = 1

        Me.PCanvasMap.TextBoxes.Clear()
        Me.PCanvasMap.Lines.Clear()
        Me.PCanvasMap.Refresh()
        Me.LocationMap.XtraTabCtrlLocation.TabPages.Clear()
        mLocationList = Nothing
        mLocationList = New ArrayList
        SetConfirmEnabled(False)
        ResetLocationResult()
        Me.PCanvasMap.Lines.Clear()
        'no clear item pic

        Me.TxtQty.Focus()
    End Sub

    ''' <summary>
    ''' Loads the UOMs for the selected item, falling back to all UOMs when the item has none, and
    ''' binds them to itemUOMLookup. It then reads the item row and copies its values into the UOM
    ''' editor, several named custom controls and SetFieldValue. Nothing happens when the item value
    ''' is Nothing or blank after trimming.
    ''' </summary>
    Public Sub SetDefaultItemUOMAndLookup()
        Dim xDtRet As DataRow = Nothing
        Dim iCol As DataColumn

        If Not Me.ItemLookupEdit.EditValue Is Nothing AndAlso _
          Not (Me.ItemLookupEdit.EditValue).ToString.Trim = String.Empty Then

            mUOMDataSet = Common.LookupItemUOM(goDBCon, _CompanyID, (Me.ItemLookupEdit.EditValue).ToString, False, Nothing)
            ' The fallback branch runs when the item's UOM query returns no table or a table with
            ' no rows.
            If mUOMDataSet.Tables.Count > 0 AndAlso _
                mUOMDataSet.Tables(0).Rows.Count > 0 Then

                ' One column is dropped and another renamed so that the names used as
                ' DisplayMember and ValueMember exist in the bound table. The fallback removes two
                ' columns instead.
                mUOMDataSet.Tables(0).Columns.Remove(EncryptedStrings.Decrypt(809822))
                mUOMDataSet.Tables(0).Columns(EncryptedStrings.Decrypt(809844)).ColumnName = EncryptedStrings.Decrypt(809854)

                Me.itemUOMLookup.Properties.DataSource = mUOMDataSet.Tables(0)
                Me.itemUOMLookup.Properties.DisplayMember = EncryptedStrings.Decrypt(809874)
                Me.itemUOMLookup.Properties.ValueMember = EncryptedStrings.Decrypt(809894)
            Else
                '######get all uom########
                mUOMDataSet.Tables.Clear()
                mUOMDataSet = Common.LookupUOM(goDBCon, _CompanyID, False)

                mUOMDataSet.Tables(0).Columns.Remove(EncryptedStrings.Decrypt(809914))
                mUOMDataSet.Tables(0).Columns.Remove(EncryptedStrings.Decrypt(809922))
                mUOMDataSet.Tables(0).Columns(EncryptedStrings.Decrypt(809948)).ColumnName = EncryptedStrings.Decrypt(809960)

                Me.itemUOMLookup.Properties.DataSource = mUOMDataSet.Tables(0)
                Me.itemUOMLookup.Properties.DisplayMember = EncryptedStrings.Decrypt(809980)
                Me.itemUOMLookup.Properties.ValueMember = EncryptedStrings.Decrypt(810000)

            End If

            ' PopulateColumns rebuilds the lookup's columns from the new DataSource, so it must
            ' follow the binding. SetUOMLookUpColumns then adjusts them.
            Me.itemUOMLookup.Properties.PopulateColumns()
            SetUOMLookUpColumns(Me.itemUOMLookup)

            ' If no item row is returned, the UOM list stays bound but no value is selected and no
            ' custom field is filled.
            xDtRet = Common.LookupItem(goDBCon, _CompanyID, (Me.ItemLookupEdit.EditValue).ToString, True)
            If Not xDtRet Is Nothing Then
                Me.itemUOMLookup.EditValue = xDtRet(EncryptedStrings.Decrypt(810020)).ToString
                Me.itemUOMLookup.Text = xDtRet(EncryptedStrings.Decrypt(810030)).ToString

                ' Each block below runs only when its control exists on the layout. It writes the
                ' same column value into both the control's text and SetFieldValue.
                If Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(810040)) Is Nothing = False Then
                    TryCast(Me.LayoutControlINCustom.GetControlByName( _
                                    EncryptedStrings.Decrypt(810062)), TextEdit).Text = xDtRet(EncryptedStrings.Decrypt(810084)).ToString
                    Me.SetFieldValue(EncryptedStrings.Decrypt(810106), xDtRet(EncryptedStrings.Decrypt(810128)).ToString)
                End If

                If Not Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(810150)) Is Nothing Then


                    ' A non-blank value sets the combo's Tag to True and shows the value. A blank
                    ' value sets Tag to False and clears both the text and the field value.
                    If xDtRet(EncryptedStrings.Decrypt(810180)).ToString.Trim <> String.Empty Then
                        TryCast(Me.LayoutControlINCustom.GetControlByName( _
                                        EncryptedStrings.Decrypt(810210)), ComboBoxEdit).Tag = True
                        TryCast(Me.LayoutControlINCustom.GetControlByName( _
                                        EncryptedStrings.Decrypt(810240)), ComboBoxEdit).Text = xDtRet( _
                                        EncryptedStrings.Decrypt(810270)).ToString
                        Me.SetFieldValue( _
                             EncryptedStrings.Decrypt(810300), xDtRet(EncryptedStrings.Decrypt(810330)).ToString)
                    Else
                        TryCast(Me.LayoutControlINCustom.GetControlByName( _
                                        EncryptedStrings.Decrypt(810360)), ComboBoxEdit).Tag = False
                        TryCast(Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(810390)), ComboBoxEdit).Text = String.Empty
                        Me.SetFieldValue(EncryptedStrings.Decrypt(810420), String.Empty)
                    End If
                End If

                If Not Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(810450)) Is Nothing Then
                    If xDtRet(EncryptedStrings.Decrypt(810474)).ToString.Trim <> String.Empty Then
                        TryCast(Me.LayoutControlINCustom.GetControlByName( _
                                        EncryptedStrings.Decrypt(810498)), ComboBoxEdit).Tag = True
                        TryCast(Me.LayoutControlINCustom.GetControlByName( _
                                            EncryptedStrings.Decrypt(810522)), ComboBoxEdit).Text = xDtRet( _
                                            EncryptedStrings.Decrypt(810546)).ToString
                        Me.SetFieldValue( _
                            EncryptedStrings.Decrypt(810570), xDtRet(EncryptedStrings.Decrypt(810594)).ToString)
                    Else
                        TryCast(Me.LayoutControlINCustom.GetControlByName( _
                                            EncryptedStrings.Decrypt(810618)), ComboBoxEdit).Tag = False
                        TryCast(Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(810642)), ComboBoxEdit).Text = String.Empty
                        Me.SetFieldValue(EncryptedStrings.Decrypt(810666), String.Empty)
                    End If

                End If


                If Not Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(810690)) Is Nothing Then
                    TryCast(Me.LayoutControlINCustom.GetControlByName( _
                                        EncryptedStrings.Decrypt(810712)), TextEdit).Text = xDtRet( _
                                                EncryptedStrings.Decrypt(810734)).ToString
                    Me.SetFieldValue( _
                            EncryptedStrings.Decrypt(810756), xDtRet(EncryptedStrings.Decrypt(810778)).ToString)
                End If

                If Not Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(810800)) Is Nothing Then
                    ' This column goes through Common.GetString instead of ToString.
                    TryCast(Me.LayoutControlINCustom.GetControlByName( _
                            EncryptedStrings.Decrypt(810820)), TextEdit).Text = Common.GetString(xDtRet( _
                                    EncryptedStrings.Decrypt(810840)))
                    Me.SetFieldValue(EncryptedStrings.Decrypt(810860), Common.GetString(xDtRet( _
                                    EncryptedStrings.Decrypt(810880))))
                End If

                If Not Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(810900)) Is Nothing Then
                    TryCast(Me.LayoutControlINCustom.GetControlByName( _
                             EncryptedStrings.Decrypt(810938)), TextEdit).Text = xDtRet( _
                             EncryptedStrings.Decrypt(810976)).ToString
                    Me.SetFieldValue(EncryptedStrings.Decrypt(811014), xDtRet( _
                             EncryptedStrings.Decrypt(811052)).ToString)
                End If

                ' Every column of the item row is passed to SetFieldValue. Any control named
                ' exactly after a column gets that column's ToString text. Because this loop runs
                ' last, it overwrites any text the specific blocks above set on controls with
                ' matching names.
                For Each iCol In xDtRet.Table.Columns
                    Me.SetFieldValue(iCol.ColumnName, xDtRet(iCol).ToString)
                    If Not Me.LayoutControlINCustom.GetControlByName(iCol.ColumnName) Is Nothing Then
                        TryCast(Me.LayoutControlINCustom.GetControlByName( _
                            iCol.ColumnName), TextEdit).Text = xDtRet(iCol.ColumnName).ToString
                    End If
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills the packing combo from the item's packing rows, selects the first entry and runs the
    ''' selection handler. When the item has no packing rows, it blanks and empties the combo and
    ''' sets its Tag to False. Nothing happens when the item value is blank.
    ''' </summary>
    Public Sub SetDefaultItemPackingAndLookup()
        Dim xDtRet As DataRow = Nothing

        If Not Me.ItemLookupEdit.EditValue Is Nothing AndAlso _
          Not (Me.ItemLookupEdit.EditValue).ToString.Trim = String.Empty Then

            ' The item code is trimmed before this query, while the UOM lookup passes it
            ' untrimmed.
            mPackingDataSet = Common.LookupItemPacking(goDBCon, (Me.ItemLookupEdit.EditValue).ToString.Trim(), _CompanyID, False, Nothing)

            If mPackingDataSet.Tables.Count > 0 AndAlso _
                mPackingDataSet.Tables(0).Rows.Count > 0 Then

                If Not Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(811090)) Is Nothing Then
                    TryCast(Me.LayoutControlINCustom.GetControlByName( _
                            EncryptedStrings.Decrypt(811108)), ComboBoxEdit).Tag = True
                    TryCast(Me.LayoutControlINCustom.GetControlByName( _
                            EncryptedStrings.Decrypt(811126)), _
                            ComboBoxEdit).Properties.Items.Clear()

                    ' One combo entry is added per non-deleted packing row, in table order. For
                    ' example, three live rows give three entries, and index 0 is the first of
                    ' them.
                    For Each xMainRow As DataRow In mPackingDataSet.Tables(0).Rows
                        If xMainRow.RowState <> DataRowState.Deleted Then
                            TryCast(Me.LayoutControlINCustom.GetControlByName( _
                                    EncryptedStrings.Decrypt(811144)), ComboBoxEdit).Properties.Items.Add( _
                                    xMainRow(EncryptedStrings.Decrypt(811162)).ToString)
                        End If
                    Next
                    TryCast(Me.LayoutControlINCustom.GetControlByName( _
                            EncryptedStrings.Decrypt(811174)), ComboBoxEdit).SelectedIndex = 0

                    ' The handler is called directly with the combo as sender and Nothing as the
                    ' event arguments, so its logic runs for the default choice. This requires
                    ' that it does not read e.
                    Me.PackingCombo_SelectedIndexChanged(TryCast(Me.LayoutControlINCustom.GetControlByName( _
                            EncryptedStrings.Decrypt(811192)), ComboBoxEdit), Nothing)
                End If
            Else
                ' When the item has no packing rows, the combo's value and items are cleared and
                ' its Tag is set to False.
                If Not Me.LayoutControlINCustom.GetControlByName(EncryptedStrings.Decrypt(811210)) Is Nothing Then

                    TryCast(Me.LayoutControlINCustom.GetControlByName( _
                            EncryptedStrings.Decrypt(811228)), ComboBoxEdit).EditValue = String.Empty
                    TryCast(Me.LayoutControlINCustom.GetControlByName( _
                            EncryptedStrings.Decrypt(811246)), ComboBoxEdit).Tag = False
                    TryCast(Me.LayoutControlINCustom.GetControlByName( _
                            EncryptedStrings.Decrypt(811264)), ComboBoxEdit).Properties.Items.Clear()
                End If

            End If
        End If
    End Sub
End Class
