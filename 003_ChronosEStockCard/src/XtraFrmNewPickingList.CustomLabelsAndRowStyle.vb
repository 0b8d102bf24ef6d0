' Supports the picking-list form by packing the header controls into a one-row DataSet, adding
' read-only text boxes for custom labels, and reacting to detail-grid events. ReturnTableStruct
' builds the empty table and BindData fills it, so BindData must run on a DataSet shaped by
' ReturnTableStruct. AddDynamicText puts each new editor in txtCustom, and ClearDynamicText
' empties that same collection. The pick-quantity lock is set on the whole column, so it is
' re-checked each time the focused row or column changes.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data
Imports eStockCardCustomReport
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid

Imports Chronos.EStockCard.Common

Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Picking number that LoadSalesPicking tests to choose between loading picking details and
    ''' loading existing sales pickings.
    ''' </summary>
    Private strPickingNo As String

    ''' <summary>
    ''' Builds one table named after the sales-order header view with twelve header columns, all
    ''' strings because no data type is given.
    ''' </summary>
    Private Function ReturnTableStruct() As DataSet
        Dim dsCust As New DataSet()

        dsCust.Tables.Add(enuTABLE.VIEW_SO_HEADER.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.SI.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.CustomerPO.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.CUSTORMERCODE.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.Address.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.CustomerTelNo.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.CustomerFaxNo.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.Pic.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.Note.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.Picofship.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.ShipSAddress.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.ShipTelNo.ToString)
        dsCust.Tables(0).Columns.Add(SalesPickingHeaderData.field.ShipFaxNo.ToString)
        Return dsCust
    End Function

    ''' <summary>
    ''' Fills the same DataSet it is given and returns it. The table is cleared first, so it always
    ''' ends with exactly one row.
    ''' </summary>
    Private Function BindData(ByRef dsCust As DataSet) As DataSet
        Dim row As DataRow
        dsCust.Tables(0).Rows.Clear()
        With dsCust.Tables(0)
            row = .NewRow
            ' Both lookups are expected to hold a value, because ToString is called on EditValue
            ' directly.
            row(SalesPickingHeaderData.field.SI.ToString) = glkSalesInCharge.EditValue.ToString
            row(SalesPickingHeaderData.field.CustomerPO.ToString) = txtCustPo.Text.Trim()
            row(SalesPickingHeaderData.field.CUSTORMERCODE.ToString) = glkCustomer.EditValue.ToString
            row(SalesPickingHeaderData.field.Address.ToString) = MemoBillto.Text.Trim
            row(SalesPickingHeaderData.field.CustomerTelNo.ToString) = txtCustTelNo.Text.Trim
            row(SalesPickingHeaderData.field.CustomerFaxNo.ToString) = txtFaxNo.Text.Trim
            row(SalesPickingHeaderData.field.Pic.ToString) = cboAttentionTo.Text.Trim
            row(SalesPickingHeaderData.field.Note.ToString) = MemoRemark.Text.Trim
            ' When the box is unchecked the four ship-to fields are never set and stay DBNull in
            ' the row.
            If (ChkShipSameBill.Checked = True) Then
                ' The ship-to contact is set to the attention-to text.
                row(SalesPickingHeaderData.field.Picofship.ToString) = cboAttentionTo.Text.Trim
                row(SalesPickingHeaderData.field.ShipSAddress.ToString) = MemoBillto.Text.Trim
                row(SalesPickingHeaderData.field.ShipTelNo.ToString) = txtCustTelNo.Text.Trim
                row(SalesPickingHeaderData.field.ShipFaxNo.ToString) = txtFaxNo.Text.Trim
            End If
            .Rows.Add(row)
        End With
        Return dsCust
    End Function

    ''' <summary>
    ''' Loads the label definitions for customTable through objLabel and makes one dynamic text box
    ''' per definition, named by its reserved column.
    ''' </summary>
    Public Sub InitCustomLabel(ByVal customTable As String)
        Dim customList As ArrayList
        Dim clsCustom As New clsCustomInfoOp()
        Dim clsInfoData As New clsCustomInfoData
        customList = New ArrayList()

        clsCustom.LoadCustomLabel(customTable, objLabel)
        For Each cinfo As clsCustomInfoData In clsCustom.GetCustomInfoList
            clsInfoData = cinfo
            AddDynamicText(clsInfoData.reserveCol, clsInfoData.labelName)
        Next
    End Sub

    ''' <summary>
    ''' Each layout item goes into the hidden items, so it is not shown until the layout is changed
    ''' to include it.
    ''' </summary>
    Public Sub AddDynamicText(ByVal txtName As String, ByVal txtLabel As String)
        Dim lciDynamicText As New DevExpress.XtraLayout.LayoutControlItem
        lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lciDynamicText})

        Dim txtDynamicText As New DevExpress.XtraEditors.TextEdit
        txtDynamicText.Name = txtName
        txtDynamicText.Font = DefaultFont
        ' The reserved column name is kept in both Name and Tag, so either can link the editor to
        ' its column.
        txtDynamicText.Tag = txtName
        lciDynamicText.Control = txtDynamicText
        lciDynamicText.Name = txtLabel
        lciDynamicText.Text = _
            objLanguage.GetLocalizeText(txtLabel)
        ' Disabled with a white background, so the value can be read but not edited and does not
        ' look greyed out.
        lciDynamicText.Control.Enabled = False
        lciDynamicText.Control.BackColor = Color.White
        lciDynamicText.AppearanceItemCaption.Font = DefaultFont
        lciDynamicText.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        ' Registered here so that ClearDynamicText can reach every editor created this way.
        txtCustom.Add(txtDynamicText)
    End Sub

    ''' <summary>
    ''' Blanks each editor added by AddDynamicText, leaving the editors in place.
    ''' </summary>
    Public Sub ClearDynamicText()
        Dim txtControl As New TextEdit()
        For Each txtControl In txtCustom
            txtControl.EditValue = String.Empty
        Next
    End Sub

    ''' <summary>
    ''' AllowEdit belongs to the whole pickQty column, so it must be set again for each focused row.
    ''' Example: reqQty "5" locks pickQty; a blank reqQty unlocks it. Invalid and negative handles
    ''' leave the setting unchanged.
    ''' </summary>
    Protected Sub ControlRequiredQtyColumn(ByVal RowHandle As Integer)
        If gv.IsValidRowHandle(RowHandle) AndAlso (RowHandle >= 0) Then
            If GetString(gv.GetRowCellValue(RowHandle, salesPickDetailColumn.reqQty.ToString)).Trim = String.Empty Then
                gv.Columns(salesPickDetailColumn.pickQty.ToString).OptionsColumn.AllowEdit = True
            Else
                gv.Columns(salesPickDetailColumn.pickQty.ToString).OptionsColumn.AllowEdit = False
            End If
        End If
    End Sub

    Private Sub gv_FocusedColumnChanged(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs) Handles gv.FocusedColumnChanged
        ' Uses the grid's current row because this event does not carry a row handle.
        ControlRequiredQtyColumn(gv.FocusedRowHandle)
    End Sub

    Private Sub gv_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles gv.FocusedRowChanged
        ControlRequiredQtyColumn(e.FocusedRowHandle)
    End Sub

#Region "Handle Event for Backdue Highlight"
    ''' <summary>
    ''' Colours every cell of a data row pink when its fullname display text is not empty and white
    ''' otherwise. Negative handles are not styled.
    ''' </summary>
    Private Sub gv_RowCellStyle(ByVal sender As Object, ByVal e As RowCellStyleEventArgs) Handles gv.RowCellStyle
        Dim view As GridView = TryCast(sender, GridView)
        If e.RowHandle < 0 Then Return

        If Not view.GetRowCellDisplayText(e.RowHandle, salesPickDetailColumn.fullname.ToString).Equals(String.Empty) Then
            e.Appearance.BackColor = Color.Pink
        Else
            e.Appearance.BackColor = Color.White
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Opens the extra-description dialog seeded with the focused row's Desc and writes the result
    ''' back only when the dialog was not cancelled.
    ''' </summary>
    Private Sub RepMoreDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepMoreDesc.Click
        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            Dim res As clsResultAddMoreDesc
            Dim setting As New clsResultAddMoreDesc
            setting.strPreviousDesc = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, HeaderColumn.Desc.ToString))
            res = clsAddMoreDesc.AddMoreDesc(setting)
            If res.Canceled = False Then
                gv.SetRowCellValue(gv.FocusedRowHandle, HeaderColumn.Desc.ToString, res.strMoreDesc)
            End If
        End If
    End Sub


#Region "Dock Panel Left"
    ''' <summary>
    ''' Its signature matches LoadSalesPicking.
    ''' </summary>
    Private Delegate Sub SalesPickingCallback(ByVal sender As System.Object, ByVal e As System.EventArgs)


    Private Sub DockManager1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DockManager1.Load
        ' Passes the left dock panel, the form name, the current user ID and the company ID to
        ' GetDockName when the dock manager loads.
        GetDockName(DockPanelLeft, Me.Name, objCurrentUser.UserID, pubCompanyID)
    End Sub

#End Region

#Region "Get Sales Picking"


    ''' <summary>
    ''' A blank picking number loads picking details through GetSalesPickingDetailFromThread, while
    ''' any other number loads the existing pickings through GetSalesPickings.
    ''' </summary>
    Private Sub LoadSalesPicking(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If strPickingNo.Trim = String.Empty Then
            GetSalesPickingDetailFromThread(Me)
        Else
            GetSalesPickings(Me)
        End If
    End Sub

#End Region

End Class
