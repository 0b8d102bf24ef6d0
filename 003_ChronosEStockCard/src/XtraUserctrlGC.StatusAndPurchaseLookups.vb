' Fills two shared lookup editors on this control from datasets that Common lookup functions
' return. Status lookups bind into cboStatus, storing Code. PO, GR, return and reject number
' lookups bind into cboCommon, with one column used for both display and value. Every method
' follows the same steps: fetch a DataSet for gsHQLocation and gsHQResources, stop when it is
' Nothing or has no tables, then clear the value and columns, rebind to the first table and fit
' the columns. Because the methods share editors, the last one called decides the list, and each
' call discards the earlier selection.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub LookupStatus()
        Dim ds As New DataSet
        ' The empty DataSet created above is replaced by the returned one, so the Nothing check
        ' below is what guards against a failed lookup.
        ds = Common.LookupPackingStatus(Common.gsHQLocation, Common.gsHQResources, True)

        ' Returning here leaves cboStatus exactly as it was, with its previous list, value and
        ' columns intact.
        If ds Is Nothing = True Then
            Return
        End If

        ' A DataSet with no tables is treated like Nothing, because Tables(0) would otherwise
        ' throw.
        If ds.Tables.Count = 0 Then
            Exit Sub
        End If


        ' The value is cleared before the DataSource changes so that a code picked from the
        ' previous status list is not carried into the new one.
        cboStatus.EditValue = ""
        ' Removing the old columns keeps columns from a previously bound table from lingering in
        ' the dropdown view.
        cboStatus.Properties.View.Columns.Clear()
        ' Only the first table is bound, and any further tables in the DataSet are ignored.
        cboStatus.Properties.DataSource = ds.Tables(0)
        ' Both member names must be columns of that table. For example, a row with Code and Desc_
        ' shows Desc_ in the editor while EditValue holds Code.
        cboStatus.Properties.DisplayMember = "Desc_"
        cboStatus.Properties.ValueMember = "Code"
        ' Columns are fitted after binding, so the widths reflect the newly loaded rows.
        cboStatus.Properties.View.BestFitColumns()
    End Sub

    Private Sub LookupTransitStatus()
        Dim ds As New DataSet
        ds = Common.LookupShippingStatus(Common.gsHQLocation, Common.gsHQResources, True)

        ' Shipping-status results go into the same cboStatus as the packing statuses, replacing
        ' whatever list was there.
        If ds Is Nothing = True Then
            Return
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        cboStatus.EditValue = ""
        cboStatus.Properties.View.Columns.Clear()
        cboStatus.Properties.DataSource = ds.Tables(0)
        cboStatus.Properties.DisplayMember = "Desc_"
        cboStatus.Properties.ValueMember = "Code"
        cboStatus.Properties.View.BestFitColumns()
    End Sub

    Private Sub LookupDOStatus()
        Dim ds As New DataSet
        ds = Common.LookupDOStatus(Common.gsHQLocation, Common.gsHQResources, True)

        ' The DO status lookup has the same guards, so a failed fetch leaves the editor unchanged.
        If ds Is Nothing = True Then
            Return
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        cboStatus.EditValue = ""
        cboStatus.Properties.View.Columns.Clear()
        cboStatus.Properties.DataSource = ds.Tables(0)
        cboStatus.Properties.DisplayMember = "Desc_"
        cboStatus.Properties.ValueMember = "Code"
        cboStatus.Properties.View.BestFitColumns()
    End Sub


    Private Sub LookupInvStatus()
        Dim ds As New DataSet
        ds = Common.LookupInvStatus(Common.gsHQLocation, Common.gsHQResources, True)

        If ds Is Nothing = True Then
            Return
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        ' Invoice statuses also reset cboStatus's selection, even when the same list is loaded
        ' twice.
        cboStatus.EditValue = ""
        cboStatus.Properties.View.Columns.Clear()
        cboStatus.Properties.DataSource = ds.Tables(0)
        cboStatus.Properties.DisplayMember = "Desc_"
        cboStatus.Properties.ValueMember = "Code"
        cboStatus.Properties.View.BestFitColumns()
    End Sub

    Private Sub LookupPONo()
        Dim ds As New DataSet
        ds = Common.LookupPONo(Common.gsHQLocation, Common.gsHQResources, True)

        If ds Is Nothing = True Then
            Return
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        ' cboCommon is cleared in the same way as cboStatus, so switching between number lookups
        ' discards the chosen number.
        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()
        cboCommon.Properties.DataSource = ds.Tables(0)
        ' Display and value use the same column, so EditValue holds the PO number text as shown.
        cboCommon.Properties.DisplayMember = "PONo"
        cboCommon.Properties.ValueMember = "PONo"
        cboCommon.Properties.View.BestFitColumns()
    End Sub

    Private Sub LookupGRNo()
        Dim ds As New DataSet
        ds = Common.LookupGRNo(Common.gsHQLocation, Common.gsHQResources, True)

        If ds Is Nothing = True Then
            Return
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()
        cboCommon.Properties.DataSource = ds.Tables(0)
        ' Here the value is the SGRNumber column, so the table must contain that column.
        cboCommon.Properties.DisplayMember = "SGRNumber"
        cboCommon.Properties.ValueMember = "SGRNumber"
        cboCommon.Properties.View.BestFitColumns()
    End Sub

    Private Sub LookupSReturnNo()
        Dim ds As New DataSet
        ds = Common.LookupSReturnNo(Common.gsHQLocation, Common.gsHQResources, True)

        If ds Is Nothing = True Then
            Return
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()
        cboCommon.Properties.DataSource = ds.Tables(0)
        ' Return numbers are bound on the SRNumber column for both display and value.
        cboCommon.Properties.DisplayMember = "SRNumber"
        cboCommon.Properties.ValueMember = "SRNumber"
        cboCommon.Properties.View.BestFitColumns()
    End Sub

    Private Sub LookupGRejectNo()
        Dim ds As New DataSet
        ds = Common.LookupGRejectNo(Common.gsHQLocation, Common.gsHQResources, True)

        If ds Is Nothing = True Then
            Return
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()
        cboCommon.Properties.DataSource = ds.Tables(0)
        ' Reject numbers use the APNumber column for both display and value.
        cboCommon.Properties.DisplayMember = "APNumber"
        cboCommon.Properties.ValueMember = "APNumber"
        cboCommon.Properties.View.BestFitColumns()
    End Sub

    Private Sub LookupGRejectStatus()
        Dim ds As New DataSet
        ds = Common.LookupGRejectStatus(Common.gsHQLocation, Common.gsHQResources, True)

        If ds Is Nothing = True Then
            Return
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        ' Reject statuses share cboStatus with the other status lists and use the same Code and
        ' Desc_ columns.
        cboStatus.EditValue = ""
        cboStatus.Properties.View.Columns.Clear()
        cboStatus.Properties.DataSource = ds.Tables(0)
        cboStatus.Properties.DisplayMember = "Desc_"
        cboStatus.Properties.ValueMember = "Code"
        cboStatus.Properties.View.BestFitColumns()
    End Sub

    Private Sub LookupPOStatus()
        Dim ds As New DataSet
        ds = Common.LookupPOStatus(Common.gsHQLocation, Common.gsHQResources, True)

        If ds Is Nothing = True Then
            Return
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        cboStatus.EditValue = ""
        cboStatus.Properties.View.Columns.Clear()
        cboStatus.Properties.DataSource = ds.Tables(0)
        cboStatus.Properties.DisplayMember = "Desc_"
        cboStatus.Properties.ValueMember = "Code"
        cboStatus.Properties.View.BestFitColumns()
    End Sub


    Private Sub LookupGRStatus()
        Dim ds As New DataSet
        ds = Common.LookupGRStatus(Common.gsHQLocation, Common.gsHQResources, True)

        If ds Is Nothing = True Then
            Return
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        cboStatus.EditValue = ""
        cboStatus.Properties.View.Columns.Clear()
        cboStatus.Properties.DataSource = ds.Tables(0)
        ' This table is bound with Description as its display column instead of Desc_, while Code
        ' is still stored as the value.
        cboStatus.Properties.DisplayMember = "Description"
        cboStatus.Properties.ValueMember = "Code"
        cboStatus.Properties.View.BestFitColumns()
    End Sub

    Private Sub LookupSReturnStatus()
        Dim ds As New DataSet
        ds = Common.LookupSReturnStatus(Common.gsHQLocation, Common.gsHQResources, True)

        If ds Is Nothing = True Then
            Return
        End If

        If ds.Tables.Count = 0 Then
            Exit Sub
        End If

        ' Return statuses reuse the Desc_ and Code binding, and like every method here they
        ' overwrite the list loaded by any earlier call.
        cboStatus.EditValue = ""
        cboStatus.Properties.View.Columns.Clear()
        cboStatus.Properties.DataSource = ds.Tables(0)
        cboStatus.Properties.DisplayMember = "Desc_"
        cboStatus.Properties.ValueMember = "Code"
        cboStatus.Properties.View.BestFitColumns()
    End Sub

End Class
