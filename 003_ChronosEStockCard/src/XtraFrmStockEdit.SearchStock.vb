' Loads stock edit data into a master-detail grid in one of two modes. When a transaction number
' is picked in cboRTxnNO, it reads that transaction's audit header into the header controls, then
' loads the edited stock rows and their movement rows. Otherwise it builds a filter expression
' from the location, item code, serial number, stock status and date-range filters, queries stock,
' and then queries movements for the item codes it got back. Both paths then rebuild the detail
' view, generate columns, apply lookup labels and combo editors, and reset the find panels. The
' fields hold the datasets and repository combos that other members of this partial class also
' use.
Imports System.Text
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.DataTable
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Data access object; the transaction path replaces it with a fresh instance before each
    ''' lookup.
    ''' </summary>
    Private _clsStockEdit As New clsStockEdit
    ''' <summary>
    ''' Audit header result; only row 0 of table 0 is read.
    ''' </summary>
    Private _StockEdit As DataSet
    ''' <summary>
    ''' Grid source: table 0 is the master, table 1 the movement detail, joined by the relation
    ''' "SR_RelationID". A new DataSet is created on every search.
    ''' </summary>
    Private _dsStockEdit As New DataSet
    ''' <summary>
    ''' Gets copies of the same two tables, but only in the filter path, and with no relation
    ''' between them.
    ''' </summary>
    Private _dsStockEditInOut As DataSet
    ''' <summary>
    ''' Raw query results, kept so their first tables can be copied into the grid dataset.
    ''' </summary>
    Private _dsStockEditData As DataSet
    Private _dsSR As DataSet

    ''' <summary>
    ''' Holds the ItemCode IN list sent to the movement query in the filter path.
    ''' </summary>
    Private _strItemCode As StringBuilder

    ''' <summary>
    ''' Combo editors attached to master grid columns when the status is blank or Confirmed, after
    ''' SetupLookUpStatus has prepared them.
    ''' </summary>
    Private _repositoryStatus As RepositoryItemComboBox
    Private _repositoryIsActive As RepositoryItemComboBox
    Private _repositoryIsDefault As RepositoryItemComboBox
    Private _repositoryAllowSerialNo As RepositoryItemComboBox
    Private _repositoryQCStatus As RepositoryItemComboBox
    Private _repositoryAllowBatchNo As RepositoryItemComboBox

    ''' <summary>
    ''' Passed to the lookup-label replacement call; this method never assigns it.
    ''' </summary>
    Private _dsLocation As DataSet


#Region "SearchStock"
    Protected Sub SearchStock()
        Dim objSb As StringBuilder
        Dim objSP As SearchOUTParams
        Dim intCurrent As Integer

        ' The general date validation runs first, and any failure stops the search before the
        ' pairing checks below.
        If ValDateInput() = False Then Exit Sub

        ' From and To must be filled together or left empty together, and From may not be later
        ' than To. Each failure focuses the field to correct and stops before any query runs.
        If dtFrom.Text.Trim <> "" And dtTo.Text.Trim = "" Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0015, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtTo.Focus()
            Exit Sub
        ElseIf dtFrom.Text.Trim = "" And dtTo.Text.Trim <> "" Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0015, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dtFrom.Focus()
            Exit Sub
        ElseIf dtFrom.Text.Trim <> "" And dtTo.Text.Trim <> "" Then
            If CDate(dtFrom.EditValue) > CDate(dtTo.EditValue) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_FromDateToDate, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                dtFrom.Focus()
                Exit Sub
            End If
        End If


        ' Fresh datasets are needed because adding a table or the "SR_RelationID" relation a
        ' second time to the same DataSet would throw a duplicate-name error.
        _dsStockEdit = New DataSet
        _dsStockEditInOut = New DataSet

        SetupStockEditDataSet()
        SetupStockEditTable()

        ' A non-blank transaction number overrides every filter, including the date range, which
        ' was validated above but is not used in this branch.
        If Not IsDBNull(cboRTxnNO.EditValue) AndAlso cboRTxnNO.EditValue.ToString.Trim <> "" Then
            Me.Cursor = Cursors.WaitCursor
            _clsStockEdit = Nothing
            _clsStockEdit = New clsStockEdit
            _StockEdit = _clsStockEdit.GetEditAudit_Info(objSys.DBs, objSys.intCompID, cboRTxnNO.EditValue.ToString.Trim)

            ' No header row means an alert and an early exit; the grid keeps whatever it showed
            ' before.
            If _StockEdit.Tables.Count = 0 OrElse _StockEdit.Tables(0).Rows.Count = 0 Then
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            txtTxnNO.Text = _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_TxnNo).ToString
            txtRemark.Text = _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_Remark).ToString
            txtStatus.Text = Common.GetStatusDesc(objSys.DBs, CInt(_StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_TxnStatus).ToString))
            TextEdit1.Text = _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_ItemCode).ToString
            TextEdit2.Text = _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_ItemDesp).ToString
            TextEdit3.Text = _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_SerialNo).ToString
            TextEdit4.Text = _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_BatchNo).ToString
            TextEdit5.Text = _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_UOM).ToString
            TextEdit6.Text = _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_Location).ToString
            TextEdit7.Text = _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_FromQCStatus).ToString
            TextEdit8.Text = _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_ToQCStatus).ToString

            ' DBNull.ToString gives an empty string, so a null column skips the CDbl conversion
            ' and the spin edit keeps its previous value.
            If _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_FromQty).ToString <> String.Empty Then
                SpinEdit1.EditValue = CDbl(_StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_FromQty))
            End If

            If _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_ToQty).ToString <> String.Empty Then
                SpinEdit2.EditValue = CDbl(_StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_ToQty))
            End If

            If _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_FromCost).ToString <> String.Empty Then
                SpinEdit3.EditValue = CDbl(_StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_FromCost))
            End If

            If _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_ToCost).ToString <> String.Empty Then
                SpinEdit4.EditValue = CDbl(_StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_ToCost))
            End If

            If _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_FromStockDate).ToString <> String.Empty Then
                DateEdit1.EditValue = CDate(_StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_FromStockDate))
            End If
            If _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_ToStockDate).ToString <> String.Empty Then
                DateEdit2.EditValue = CDate(_StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_ToStockDate))
            End If

            ' The memo is cleared explicitly so text from the previous transaction does not
            ' linger.
            If _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_EditRemark).ToString <> String.Empty Then
                MemoEdit1.EditValue = _StockEdit.Tables(0).Rows(0)(clsDBConfig.Col_STKEDIT_EditRemark).ToString.Trim
            Else
                MemoEdit1.EditValue = String.Empty
            End If

            ' Both detail queries are keyed only by transaction number; the company ID is not
            ' passed.
            _dsStockEditData = _clsStockEdit.GetEditStock_Info(objSys.DBs, cboRTxnNO.EditValue.ToString.Trim)
            _dsSR = _clsStockEdit.GetEditSRMovement_Info(objSys.DBs, cboRTxnNO.EditValue.ToString.Trim)
            ' Copies are added because a DataTable can belong to only one DataSet at a time.
            _dsStockEdit.Tables.Add(_dsStockEditData.Tables(0).Copy)
            _dsStockEdit.Tables.Add(_dsSR.Tables(0).Copy)

            ' This overload creates constraints, so the Parent values in table 0 must be unique
            ' and every child Parent must match one of them; otherwise Add throws.
            Dim dParentColumn As DataColumn = _dsStockEdit.Tables(0).Columns(clsDBConfig.Col_STKEDIT_Parent)
            Dim dChildColumn As DataColumn = _dsStockEdit.Tables(1).Columns(clsDBConfig.Col_STKEDIT_Parent)
            _dsStockEdit.Relations.Add("SR_RelationID", dParentColumn, dChildColumn)
            gdStockEdit.DataSource = _dsStockEdit.Tables(0)

            gvStockEdit.OptionsBehavior.Editable = False

            ' Clearing the combo sends the next search down the filter path unless a transaction
            ' is chosen again.
            cboRTxnNO.Text = ""
            cboRTxnNO.EditValue = ""
            Me.Cursor = Cursors.Default
        Else
            Dim sbStockFilter As String = m_strStockTableFilter
            Dim sbItemCodeFilter As String = m_strItemCodeFilter
            Dim sbSerialNoFilter As String = m_strSerialNoFilter
            Dim sbLocationFilter As String = m_strLocationCodeFilter

            objSP = New SearchOUTParams

            objSP.m_CompanyID = objSys.intCompID

            ' Only filters that are not blank are copied into the parameter object.
            If sbLocationFilter.Trim <> String.Empty Then
                objSP.m_StrLocationFilter = sbLocationFilter
            End If

            If sbItemCodeFilter.Trim <> String.Empty Then
                objSP.m_StrItemCodeFilter = sbItemCodeFilter
            End If

            If sbSerialNoFilter.Trim <> String.Empty Then
                objSP.m_SerialNoFilter = sbSerialNoFilter
            End If

            If sbStockFilter.Trim <> String.Empty Then
                objSP.m_StrStockFilter = sbStockFilter
            End If

            ' Each clause is prefixed with AND only when something was already appended, and
            ' single quotes are doubled. For example, item code A'1 with location L1 gives
            ' ItemCode='A''1' AND Location='L1' after trimming.
            objSb = New StringBuilder

            If objSP.m_StrItemCodeFilter.ToString.Trim <> String.Empty Then
                objSb.Append(" ItemCode='")
                objSb.Append(objSP.m_StrItemCodeFilter.ToString.Replace("'", "''"))
                objSb.Append("'")
            End If


            If objSP.m_StrLocationFilter.ToString.Trim <> String.Empty Then
                If objSb.ToString.Trim <> String.Empty Then objSb.Append(" AND ")
                objSb.Append(" Location='")
                objSb.Append(objSP.m_StrLocationFilter.ToString.Replace("'", "''"))
                objSb.Append("' ")
            End If

            If objSP.m_StrStockFilter.ToString.Trim <> String.Empty Then
                If objSb.ToString.Trim <> String.Empty Then objSb.Append(" AND ")
                objSb.Append(" StockStatus='")
                objSb.Append(objSP.m_StrStockFilter.ToString.Replace("'", "''"))
                objSb.Append("' ")
            End If

            If objSP.m_SerialNoFilter.ToString.Trim <> String.Empty Then
                If objSb.ToString.Trim <> String.Empty Then objSb.Append(" AND ")
                objSb.Append(" SerialNo='")
                objSb.Append(objSP.m_SerialNoFilter.ToString.Replace("'", "''"))
                objSb.Append("'")
            End If

            'Stock Balance by date
            If dtFrom.Text.Trim <> "" And dtTo.Text.Trim <> "" Then
                If objSb.ToString.Trim <> String.Empty Then objSb.Append(" AND ")
                objSb.Append(" TxnDate between '")
                objSb.Append(Format(CDate(dtFrom.EditValue), objSys.SetDateFormat))
                objSb.Append("' and '")
                objSb.Append(Format(CDate(dtTo.EditValue), objSys.SetDateFormat))
                objSb.Append("'")
            End If

            ' The expression is trimmed and is an empty string when no filter is set.
            _dsStockEditData = _clsStockEdit.GetStock(objSys.DBs, objSys.intCompID, objSb.ToString.Trim)

            If _dsStockEditData.Tables.Count = 0 OrElse _dsStockEditData.Tables(0).Rows.Count = 0 Then
                Me.Cursor = Cursors.Default
                XtraMsgNoRecord()
                Exit Sub
            Else
                _strItemCode = Nothing
                _strItemCode = New StringBuilder

                ' One quoted code is added per stock row, so codes can repeat. For example, rows X
                ' and Y' give ItemCode IN ('X','Y''').
                _strItemCode.Append(" ItemCode IN ")
                _strItemCode.Append("(")
                For intCurrent = 0 To _dsStockEditData.Tables(0).Rows.Count - 1 Step 1
                    If intCurrent <> 0 Then _strItemCode.Append(",")
                    _strItemCode.Append("'")
                    _strItemCode.Append(_dsStockEditData.Tables(0).Rows(intCurrent)(clsDBConfig.Col_TxnInventory_ItemCode).ToString.Replace("'", "''"))
                    _strItemCode.Append("'")
                Next
                _strItemCode.Append(")")
                _dsSR = _clsStockEdit.GetSRMovement(objSys.DBs, objSys.intCompID, _strItemCode.ToString.Trim)

                _dsStockEdit.Tables.Add(_dsStockEditData.Tables(0).Copy)
                _dsStockEdit.Tables.Add(_dsSR.Tables(0).Copy)

                _dsStockEditInOut.Tables.Add(_dsStockEditData.Tables(0).Copy)
                _dsStockEditInOut.Tables.Add(_dsSR.Tables(0).Copy)

                ' The join here runs from SeqNo to Parent and is created with constraints off, so
                ' duplicate or unmatched values do not throw.
                Dim dParentColumn As DataColumn = _dsStockEdit.Tables(0).Columns(clsDBConfig.Col_STKEDIT_SeqNo)
                Dim dChildColumn As DataColumn = _dsStockEdit.Tables(1).Columns(clsDBConfig.Col_STKEDIT_Parent)
                _dsStockEdit.Relations.Add("SR_RelationID", dParentColumn, dChildColumn, False)
                gdStockEdit.DataSource = _dsStockEdit.Tables(0)

                gvStockEdit.OptionsBehavior.Editable = False
            End If

        End If

        ' AcceptChanges marks the loaded rows as Unchanged, so later RowState checks treat them as
        ' fresh from the database.
        If _dsStockEdit IsNot Nothing AndAlso _dsStockEdit.Tables.Count > 1 Then
            _dsStockEdit.Tables(0).AcceptChanges()
            _dsStockEdit.Tables(1).AcceptChanges()
        End If

        ' The old detail view is removed from the level tree and disposed before a new one is
        ' built for this search.
        If gvDetails IsNot Nothing Then
            gdStockEdit.LevelTree.Nodes.Clear()
            gvDetails.Dispose()
        End If
        gvDetails = Nothing
        gvDetails = New GridView(gdStockEdit)
        gvDetails.Name = ".Views.Grid"
        gvDetails.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        gvDetails.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        gvDetails.OptionsView.ColumnAutoWidth = False
        gvDetails.OptionsBehavior.Editable = False
        gvDetails.BestFitColumns()
        ' The level node must use the same name as the relation, or the grid shows no child rows.
        gdStockEdit.LevelTree.Nodes.Add("SR_RelationID", gvDetails)
        ' Columns are generated from the table schemas here; the lookups by column name further
        ' down depend on them existing.
        gvStockEdit.PopulateColumns(_dsStockEdit.Tables(0))
        gvDetails.PopulateColumns(_dsStockEdit.Tables(1))

        SetupLocation()
        SetUpMovementCode()

        'Setting the Label for Lookupedit values
        Common.ReplaceGridColumnNameWithLookupSettingLabel(objSys.DBs, gvDetails, objSys.intCompID, _dsLocation, False, Common.LabelSettingSet.Both)

        ' In the filter path txtStatus is not reset, so it still holds whatever the last
        ' transaction lookup wrote. The upper-cased text is compared with the enum member's name.
        If txtStatus.Text.ToUpper = "" OrElse txtStatus.Text.ToUpper = clsStockEdit.enStockEditStatus.Confirmed.ToString Then
            SetupLookUpStatus()
            gvStockEdit.Columns(clsDBConfig.Col_TxnInventory_TxnStatus).ColumnEdit = _repositoryStatus
            gvStockEdit.Columns(clsDBConfig.Col_TxnInventory_IsActive).ColumnEdit = _repositoryIsActive
            gvStockEdit.Columns(clsDBConfig.Col_TxnInventory_IsDefault).ColumnEdit = _repositoryIsDefault
            gvStockEdit.Columns(clsDBConfig.Col_TxnInventory_AllowBatchNo).ColumnEdit = _repositoryAllowBatchNo
            gvStockEdit.Columns(clsDBConfig.Col_TxnInventory_AllowSerialNo).ColumnEdit = _repositoryAllowSerialNo
            gvStockEdit.Columns(clsDBConfig.Col_TxnInventory_Location & "ID").ColumnEdit = _repositoryQCStatus
            SetUpViewStockDetails()
        End If
        ' A Void status enables both the Confirm and Void buttons.
        If txtStatus.Text.ToUpper = clsStockEdit.enStockEditStatus.Void.ToString Then
            Me.cmdConfirm.Enabled = True
            Me.cmdVoid.Enabled = True
        End If

        If gvDetails IsNot Nothing Then Call Common.ApplyDefaultSkinGridView(gvDetails, Nothing, False, False)
        ' Find-panel settings are keyed by form name plus view name, per user and company.
        Call objSys.ResetFindPanel(gvDetails, Me.Name & gvDetails.Name, objSys.CurrentUser.UserID, objSys.intCompID)
        Call objSys.ResetFindPanel(gvStockEdit, Me.Name & gvStockEdit.Name, objSys.CurrentUser.UserID, objSys.intCompID)
        CaptionFont()
        ' The cursor is reset at the end because the transaction path set WaitCursor, and the
        ' early exits reset it on their own.
        Me.Cursor = Cursors.Default
    End Sub
#End Region

End Class
