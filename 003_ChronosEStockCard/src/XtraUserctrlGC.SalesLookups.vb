' Fills the form's grid lookup editors (cboCommon, cboEventCode, cboStatus) from datasets that
' Common lookup functions return for the shared gCON connection and gUSERGUID. LookupCommon builds
' an in-memory table of up to ten label entries from the purchase and selling label queries, while
' every other routine binds the first table of its query result directly. Each routine clears the
' editor's value and view columns before swapping the data source, and returns without touching
' the editor when the query gives Nothing or a dataset with no tables. Most routines write into
' cboCommon, so whichever ran last decides what it shows.
#Region " Imports "

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports System.ComponentModel

#End Region

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Lookup Tables "

#Region " Item Lookup "

    ''' <summary>
    ''' Builds table EventToColumn with IDs 1-5 taken from the first row of the purchase label
    ''' result and IDs 6-10 from the first row of the selling label result, then binds it to
    ''' cboCommon. Either group is skipped when its query returns Nothing, no tables or no rows, so
    ''' the table can hold 0, 5 or 10 rows.
    ''' </summary>
    Private Sub LookupCommon()
        Dim rowNL As DataRow
        Dim resultDS1 As DataSet
        Dim tab As New DataSet

        '' make dataset
        tab.Tables.Add("EventToColumn")
        ' The columns are added without a type, so they are String columns and the IDs are stored
        ' as the strings "1" through "10". This is why the default EditValue below is the string
        ' "1" and not an integer.
        tab.Tables("EventToColumn").Columns.Add("ID")
        tab.Tables("EventToColumn").Columns.Add("Description")
        tab.Tables("EventToColumn").Columns.Add("ValueMember")

        '' add purchase label
        rowNL = tab.Tables("EventToColumn").NewRow
        resultDS1 = New DataSet
        ' Only row 0 is read, and columns 0 through 4 each become one entry, so the result must
        ' have at least five columns or the indexing below throws.
        resultDS1 = Common.LookupItemPurchaseLabel(gCON, gUSERGUID)
        If Not resultDS1 Is Nothing Then
            If resultDS1.Tables.Count > 0 Then
                If resultDS1.Tables(0).Rows.Count > 0 Then
                    rowNL = tab.Tables("EventToColumn").NewRow
                    rowNL("ID") = 1
                    ' ToString turns a DBNull label into an empty Description rather than failing.
                    ' For example, column 0 of the purchase row becomes the entry with ID 1, and
                    ' column 4 becomes ID 5.
                    rowNL("Description") = resultDS1.Tables(0).Rows(0)(0).ToString
                    ' Every row gets the same empty ValueMember, so the picker selects by the ID
                    ' column instead.
                    rowNL("ValueMember") = ""
                    tab.Tables("EventToColumn").Rows.Add(rowNL)

                    rowNL = tab.Tables("EventToColumn").NewRow
                    rowNL("ID") = 2
                    rowNL("Description") = resultDS1.Tables(0).Rows(0)(1).ToString
                    rowNL("ValueMember") = ""
                    tab.Tables("EventToColumn").Rows.Add(rowNL)

                    rowNL = tab.Tables("EventToColumn").NewRow
                    rowNL("ID") = 3
                    rowNL("Description") = resultDS1.Tables(0).Rows(0)(2).ToString
                    rowNL("ValueMember") = ""
                    tab.Tables("EventToColumn").Rows.Add(rowNL)

                    rowNL = tab.Tables("EventToColumn").NewRow
                    rowNL("ID") = 4
                    rowNL("Description") = resultDS1.Tables(0).Rows(0)(3).ToString
                    rowNL("ValueMember") = ""
                    tab.Tables("EventToColumn").Rows.Add(rowNL)

                    rowNL = tab.Tables("EventToColumn").NewRow
                    rowNL("ID") = 5
                    rowNL("Description") = resultDS1.Tables(0).Rows(0)(4).ToString
                    rowNL("ValueMember") = ""
                    tab.Tables("EventToColumn").Rows.Add(rowNL)
                End If
            End If
        End If

        '' add selling label
        resultDS1 = New DataSet
        ' Selling labels continue numbering at 6 so IDs stay unique across both groups. If the
        ' purchase query gave no rows, the table holds only IDs 6-10.
        resultDS1 = Common.LookupItemSellingLabel(gCON, gUSERGUID)
        If Not resultDS1 Is Nothing Then
            If resultDS1.Tables.Count > 0 Then
                If resultDS1.Tables(0).Rows.Count > 0 Then
                    rowNL = tab.Tables("EventToColumn").NewRow
                    rowNL("ID") = 6
                    rowNL("Description") = resultDS1.Tables(0).Rows(0)(0).ToString
                    rowNL("ValueMember") = ""
                    tab.Tables("EventToColumn").Rows.Add(rowNL)

                    rowNL = tab.Tables("EventToColumn").NewRow
                    rowNL("ID") = 7
                    rowNL("Description") = resultDS1.Tables(0).Rows(0)(1).ToString
                    rowNL("ValueMember") = ""
                    tab.Tables("EventToColumn").Rows.Add(rowNL)

                    rowNL = tab.Tables("EventToColumn").NewRow
                    rowNL("ID") = 8
                    rowNL("Description") = resultDS1.Tables(0).Rows(0)(2).ToString
                    rowNL("ValueMember") = ""
                    tab.Tables("EventToColumn").Rows.Add(rowNL)

                    rowNL = tab.Tables("EventToColumn").NewRow
                    rowNL("ID") = 9
                    rowNL("Description") = resultDS1.Tables(0).Rows(0)(3).ToString
                    rowNL("ValueMember") = ""
                    tab.Tables("EventToColumn").Rows.Add(rowNL)

                    rowNL = tab.Tables("EventToColumn").NewRow
                    rowNL("ID") = 10
                    rowNL("Description") = resultDS1.Tables(0).Rows(0)(4).ToString
                    rowNL("ValueMember") = ""
                    tab.Tables("EventToColumn").Rows.Add(rowNL)
                End If
            End If
        End If

        '' purge datasource
        cboCommon.EditValue = ""
        ' The previous key is dropped and the old view columns are cleared so columns left over
        ' from another lookup that used cboCommon, such as LookupSO, do not remain once the new
        ' table is bound.
        cboCommon.Properties.View.Columns.Clear()

        '' set datasource
        cboCommon.Properties.DataSource = tab.Tables(0)
        cboCommon.Properties.DisplayMember = "Description"
        ' ID is the key even though ValueMember exists as a column, so EditValue holds the ID
        ' string of the chosen label.
        cboCommon.Properties.ValueMember = "ID"
        ' The ID column is hidden only if the view has created it; the check avoids a null
        ' reference when it has not.
        If Not cboCommon.Properties.View.Columns("ID") Is Nothing Then
            cboCommon.Properties.View.Columns("ID").Visible = False
        End If

        '' set default value
        If cboCommon.Properties.View.RowCount > 0 Then
            cboCommon.EditValue = "1"
        End If
    End Sub

#End Region

#Region " Quotation Lookup "

    ''' <summary>
    ''' Binds the quotation number list to cboCommon using the shared member-name fields instead of
    ''' fixed column names. No default is selected, so the editor stays empty until the user picks a
    ''' row.
    ''' </summary>
    Private Sub LookupQuotation()
        Dim resultDS As New DataSet

        '' do validation
        resultDS = Common.LookupQuotationNo(gCON, gUSERGUID, True)
        If resultDS Is Nothing Then
            Return '' break here when found error
        Else
            ' A dataset that exists but has no tables also aborts, leaving the earlier binding in
            ' place. A table with zero rows still binds and empties the list.
            If resultDS.Tables.Count = 0 Then Return
        End If

        '' purge datasource
        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()

        '' set datasource
        cboCommon.Properties.DataSource = resultDS.Tables(0)
        cboCommon.Properties.DisplayMember = objDescriptionMember
        cboCommon.Properties.ValueMember = objValueMember
        ' Column widths are fitted after DataSource is set, because the view's columns are only
        ' created from the new table at that point.
        cboCommon.Properties.View.BestFitColumns()
    End Sub

#End Region

#Region " Quotation Status Lookup "

    ''' <summary>
    ''' Same flow as LookupQuotation, but it fills cboEventCode and displays objCodeMember instead
    ''' of objDescriptionMember, so the list shows codes keyed by objValueMember.
    ''' </summary>
    Private Sub LookupQuotationStatus()
        Dim resultDS As New DataSet

        '' do validation
        resultDS = Common.LookupQuotationStatus(gCON, gUSERGUID, True)
        If resultDS Is Nothing Then
            Return '' break here when found error
        Else
            If resultDS.Tables.Count = 0 Then Return
        End If

        '' purge datasource
        cboEventCode.EditValue = ""
        cboEventCode.Properties.View.Columns.Clear()

        '' set datasource
        cboEventCode.Properties.DataSource = resultDS.Tables(0)
        cboEventCode.Properties.DisplayMember = objCodeMember
        cboEventCode.Properties.ValueMember = objValueMember
        cboEventCode.Properties.View.BestFitColumns()
    End Sub

#End Region

#Region " SO Lookup "

    ''' <summary>
    ''' Same validate, purge and bind steps as LookupQuotation, with the sales order number list
    ''' replacing whatever cboCommon held before.
    ''' </summary>
    Private Sub LookupSO()
        Dim resultDS As New DataSet

        '' do validation
        resultDS = Common.LookupSONo(gCON, gUSERGUID, True)
        If resultDS Is Nothing Then
            Return '' break here when found error
        Else
            If resultDS.Tables.Count = 0 Then Return
        End If

        '' purge datasource
        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()

        '' set datasource
        cboCommon.Properties.DataSource = resultDS.Tables(0)
        cboCommon.Properties.DisplayMember = objDescriptionMember
        cboCommon.Properties.ValueMember = objValueMember
        cboCommon.Properties.View.BestFitColumns()
    End Sub

#End Region

#Region " Picking Lookup "

    ''' <summary>
    ''' Picking numbers go into cboCommon with the same early return when the query yields Nothing
    ''' or no tables.
    ''' </summary>
    Private Sub LookupPicking()
        Dim resultDS As New DataSet

        '' do validation
        resultDS = Common.LookupPickingNo(gCON, gUSERGUID, True)
        If resultDS Is Nothing Then
            Return '' break here when found error
        Else
            If resultDS.Tables.Count = 0 Then Return
        End If

        '' purge datasource
        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()

        '' set datasource
        cboCommon.Properties.DataSource = resultDS.Tables(0)
        cboCommon.Properties.DisplayMember = objDescriptionMember
        cboCommon.Properties.ValueMember = objValueMember
        cboCommon.Properties.View.BestFitColumns()
    End Sub

#End Region

#Region " Packing Lookup "

    ''' <summary>
    ''' Packing numbers replace the current cboCommon source. Any selection made there earlier is
    ''' cleared by the EditValue reset.
    ''' </summary>
    Private Sub LookupPacking()
        Dim resultDS As New DataSet

        '' do validation
        resultDS = Common.LookupPackingNo(gCON, gUSERGUID, True)
        If resultDS Is Nothing Then
            Return '' break here when found error
        Else
            If resultDS.Tables.Count = 0 Then Return
        End If

        '' purge datasource
        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()

        '' set datasource
        cboCommon.Properties.DataSource = resultDS.Tables(0)
        cboCommon.Properties.DisplayMember = objDescriptionMember
        cboCommon.Properties.ValueMember = objValueMember
        cboCommon.Properties.View.BestFitColumns()
    End Sub

#End Region

#Region " Shipping Lookup "

    ''' <summary>
    ''' Shipping numbers are bound the same way, so cboCommon's columns become those of the shipping
    ''' result table.
    ''' </summary>
    Private Sub LookupShipping()
        Dim resultDS As New DataSet

        '' do validation
        resultDS = Common.LookupShippingNo(gCON, gUSERGUID, True)
        If resultDS Is Nothing Then
            Return '' break here when found error
        Else
            If resultDS.Tables.Count = 0 Then Return
        End If

        '' purge datasource
        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()

        '' set datasource
        cboCommon.Properties.DataSource = resultDS.Tables(0)
        cboCommon.Properties.DisplayMember = objDescriptionMember
        cboCommon.Properties.ValueMember = objValueMember
        cboCommon.Properties.View.BestFitColumns()
    End Sub

#End Region

#Region " DO Lookup "

    ''' <summary>
    ''' Delivery order numbers replace cboCommon's source using the shared description and value
    ''' member fields.
    ''' </summary>
    Private Sub LookupDO()
        Dim resultDS As New DataSet

        '' do validation
        resultDS = Common.LookupDONo(gCON, gUSERGUID, True)
        If resultDS Is Nothing Then
            Return '' break here when found error
        Else
            If resultDS.Tables.Count = 0 Then Return
        End If

        '' purge datasource
        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()

        '' set datasource
        cboCommon.Properties.DataSource = resultDS.Tables(0)
        cboCommon.Properties.DisplayMember = objDescriptionMember
        cboCommon.Properties.ValueMember = objValueMember
        cboCommon.Properties.View.BestFitColumns()
    End Sub

#End Region

#Region " AR-Invoicing Lookup "

    ''' <summary>
    ''' Invoice numbers from LookupInvNo are bound to cboCommon. Both member-name fields must match
    ''' column names in that result for display and selection to work.
    ''' </summary>
    Private Sub LookupAR_Inv()
        Dim resultDS As New DataSet

        '' do validation
        resultDS = Common.LookupInvNo(gCON, gUSERGUID, True)
        If resultDS Is Nothing Then
            Return '' break here when found error
        Else
            If resultDS.Tables.Count = 0 Then Return
        End If

        '' purge datasource
        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()

        '' set datasource
        cboCommon.Properties.DataSource = resultDS.Tables(0)
        cboCommon.Properties.DisplayMember = objDescriptionMember
        cboCommon.Properties.ValueMember = objValueMember
        cboCommon.Properties.View.BestFitColumns()
    End Sub

#End Region

#Region " Tax Lookup "

    ''' <summary>
    ''' The tax list also goes into cboCommon, so it and every other cboCommon routine share one
    ''' editor and one member-name pair.
    ''' </summary>
    Private Sub LookupTaxCode()
        Dim resultDS As New DataSet

        '' do validation
        resultDS = Common.LookupTaxName(gCON, gUSERGUID, True)
        If resultDS Is Nothing Then
            Return '' break here when found error
        Else
            If resultDS.Tables.Count = 0 Then Return
        End If

        '' purge datasource
        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()

        '' set datasource
        cboCommon.Properties.DataSource = resultDS.Tables(0)
        cboCommon.Properties.DisplayMember = objDescriptionMember
        cboCommon.Properties.ValueMember = objValueMember
        cboCommon.Properties.View.BestFitColumns()
    End Sub

#End Region

#Region " SO Status Lookup "

    ''' <summary>
    ''' Binds sales order statuses to cboStatus, the editor that LookupPickingStatus also writes to.
    ''' The later call replaces the earlier list and clears its value.
    ''' </summary>
    Private Sub LookupSOStatus()
        Dim resultDS As New DataSet

        '' do validation
        resultDS = Common.LookupSOStatus(gCON, gUSERGUID, True)
        If resultDS Is Nothing Then
            Return '' break here when found error
        Else
            If resultDS.Tables.Count = 0 Then Return
        End If

        '' purge datasource
        cboStatus.EditValue = ""
        cboStatus.Properties.View.Columns.Clear()

        '' set datasource
        cboStatus.Properties.DataSource = resultDS.Tables(0)
        cboStatus.Properties.DisplayMember = objDescriptionMember
        cboStatus.Properties.ValueMember = objValueMember
        cboStatus.Properties.View.BestFitColumns()
    End Sub

#End Region

#Region " Picking Status Lookup "

    ''' <summary>
    ''' Same as LookupSOStatus but with picking statuses. Once the query returns a dataset with at
    ''' least one table, cboStatus is cleared and rebound even if that table has no rows.
    ''' </summary>
    Private Sub LookupPickingStatus()
        Dim resultDS As New DataSet

        '' do validation
        resultDS = Common.LookupPickingStatus(gCON, gUSERGUID, True)
        If resultDS Is Nothing Then
            Return '' break here when found error
        Else
            If resultDS.Tables.Count = 0 Then Return
        End If

        '' purge datasource
        cboStatus.EditValue = ""
        cboStatus.Properties.View.Columns.Clear()

        '' set datasource
        cboStatus.Properties.DataSource = resultDS.Tables(0)
        cboStatus.Properties.DisplayMember = objDescriptionMember
        cboStatus.Properties.ValueMember = objValueMember
        cboStatus.Properties.View.BestFitColumns()
    End Sub

#End Region

#End Region

End Class
