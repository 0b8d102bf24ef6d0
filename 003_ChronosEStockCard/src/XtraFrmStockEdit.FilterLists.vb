' Fills the form's lookup boxes for item code, location, serial number and return transaction, and
' decides whether pending serial-movement edits may be discarded. Each list method gets a DataSet
' from the stock-edit class object and binds its first table to a combo box, using the same column
' for display and value. The location and return-transaction lists get an inserted blank first
' row. Cancel_Edit reads the three movement DataSets held in this class's fields and drops them
' when the user confirms the discard.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports System.Resources
Imports Microsoft.SqlServer.Management.Smo
Imports LibGlobeStock
Imports Chronos.LIBCPM.SEC
Imports Chronos.LIBCPM
Imports Chronos.LIBCPM.Models

Partial Public Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

    ' The class object the boxes' lists read is the one created with the form (_clsStockEdit); Confirm and
    ' Void read the one the save stages the edit in (oStockEdit).
    Private ReadOnly Property m_objClsStockEdit As clsStockEdit
        Get
            Return _clsStockEdit
        End Get
    End Property
    Private ReadOnly Property mcStockEdit As clsStockEdit
        Get
            Return oStockEdit
        End Get
    End Property

#Region "Member"
    ''' <summary>
    ''' Only this set is created up front; the other two stay Nothing until assigned, and
    ''' Cancel_Edit reads them only once this set has a table.
    ''' </summary>
    Dim m_ds_SESerialsMovement As New DataSet
    Dim m_set_BCSEMovement As DataSet
    Dim m_set_SEMovement As DataSet
#End Region

#Region "Step 1.1 : Set Item Master List"
    Private Sub m_set_ItemList()
        Call SetCBO_ItemList(G_USER.DBName, 1, G_USER.CompanyID, cboItemCode, ItemType.Inventory)
    End Sub
#End Region

#Region "Step 1.2 : Set Location"
    Private Sub m_Set_Location()
        Dim set_Location As New DataSet
        Dim dr As DataRow

        set_Location = m_objClsStockEdit.Get_Location(G_USER.DBName, G_USER.CompanyID, -1, "")
        '* set a empty first row 
        dr = set_Location.Tables(0).NewRow()
        ' Only column 0 is filled; the blank row's other columns keep their new-row defaults.
        dr(0) = ""
        set_Location.Tables(0).Rows.InsertAt(dr, 0)
        '*
        With cboLctCode
            .Properties.DataSource = set_Location.Tables(0)
            .Properties.DisplayMember = CPM_LOCATION_CODE
            .Properties.ValueMember = CPM_LOCATION_CODE
        End With

    End Sub
#End Region

#Region "Set Load Serial No By ItmCode"
    Private Sub m_Set_SerialNo()
        Dim set_SerialNo As New DataSet
        set_SerialNo = m_objClsStockEdit.Get_SerialNo_Basic(G_USER.DBName, G_USER.CompanyID, 500)

        ' The value is reset before rebinding, so a serial chosen from the previous list is not
        ' carried over.
        cboSerialNO.EditValue = ""

        ' Clearing the popup view's columns before rebinding drops the columns of any earlier
        ' binding.
        cboSerialNO.Properties.View.Columns.Clear()
        cboSerialNO.Properties.DataSource = set_SerialNo.Tables(0)
        cboSerialNO.Properties.DisplayMember = CPM_SERIAL_NO
        cboSerialNO.Properties.ValueMember = CPM_SERIAL_NO

    End Sub
#End Region

#Region "Warning for No Return Transaction"
    Private Sub Warn_No_RTX()
        XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "Load Return Transaction"  '1.7
    Private Sub m_Set_Return_Txn()
        Dim set_RTxnNo As New DataSet
        Dim dr As DataRow
        set_RTxnNo = m_objClsStockEdit.Get_StockEditNo(G_USER.DBName, G_USER.CompanyID, -1, "")

        If set_RTxnNo IsNot Nothing Then
            ' A Nothing or table-less result leaves the box's current data source untouched.
            If set_RTxnNo.Tables.Count = 0 Then Exit Sub

            dr = set_RTxnNo.Tables(0).NewRow()
            ' The blank row sets the serial column to DBNull, while the box displays and returns
            ' CPM_SI_LNR_NO.
            dr(CPM_SerialNo) = System.Convert.DBNull
            set_RTxnNo.Tables(0).Rows.InsertAt(dr, 0)

            With cboRTxnNO
                .Properties.DataSource = set_RTxnNo.Tables(0)
                .Properties.DisplayMember = CPM_SI_LNR_NO
                .Properties.ValueMember = CPM_SI_LNR_NO
            End With
        End If

    End Sub
#End Region

#Region "Cancel Edit Button - Roll Back"

    Private Function Cancel_Edit() As Boolean
        ' Posts the value still in the grid's active cell editor, so that edit counts in
        ' HasChanges.
        gvStockEdit.PostEditor()
        If m_ds_SESerialsMovement.Tables.Count > 0 Then

            ' Reaching here requires both movement sets to be non-Nothing.
            If m_set_BCSEMovement.HasChanges OrElse m_set_SEMovement.HasChanges Then
                Dim result As DialogResult = XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_DISCARD_CHANGES, My.Resources.Msg_Title_WAR, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

                ' OK returns True and releases all three sets; Cancel returns False and keeps the
                ' edits.
                If result = Windows.Forms.DialogResult.OK Then
                    m_ds_SESerialsMovement = Nothing
                    m_set_BCSEMovement = Nothing
                    m_set_SEMovement = Nothing
                    Cancel_Edit = True
                Else
                    Cancel_Edit = False
                End If
            Else
                Cancel_Edit = True
            End If
        Else
            ' With no movement tables loaded there is nothing to lose, so it returns True without
            ' prompting.
            Cancel_Edit = True
        End If
    End Function

#End Region

End Class
