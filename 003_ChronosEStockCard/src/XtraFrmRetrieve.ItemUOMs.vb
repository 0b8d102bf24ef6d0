' Keeps a cache of each item's units of measure in the UOMs_Collection table of dsItemUOMs and
' uses it to fill the unit lookup in the stock result grid. When the user opens the QTY_STOR_MIN
' cell, ShowingEditor first loads any missing units for that row's item, then filters repUOMLookup
' to that item, so the filter always finds cached rows. The same form part also colours result
' rows by status, expiry, available quantity and alert date. It reloads the item picture once an
' item is chosen, and writes the base currency into field settings.
Imports RapidLot
Imports DevExpress.Utils
Imports System
Imports clsActivationManager
Imports LibCPMControl
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports Chronos.eStockCardCustomReport
Imports DevExpress.LookAndFeel
Imports CPM_AdvancedMultiScan
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data
Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Must already hold a UOMs_Collection table with IC and UOM columns before the grid editor
    ''' opens, because AddUOMIntoHashTbl reads it without checking for Nothing.
    ''' </summary>
    Private dsItemUOMs As System.Data.DataSet
    Private repUOMLookup As RepositoryItemGridLookUpEdit

    ''' <summary>
    ''' Sets the OPE_CODE default when that control is in the custom layout. It then overwrites
    ''' USE_SYS with the base currency on every field-setting row whose IND is I. The nested checks
    ''' make it do nothing when the dataset is Nothing, has no tables, or has no rows.
    ''' </summary>
    Private Sub ApplyConfigForCustomLayout()
        If LayoutControlOUTCustom.GetControlByName("OPE_CODE") IsNot Nothing Then
            TryCast(LayoutControlOUTCustom.GetControlByName("OPE_CODE"), LookUpEdit).EditValue = My.Settings.Default_OUT_OPE
        End If
        If dsFieldSettings IsNot Nothing Then
            If dsFieldSettings.Tables.Count > 0 Then
                If dsFieldSettings.Tables(0).Rows.Count > 0 Then
                    Dim ur2 As System.Data.DataRow() = dsFieldSettings.Tables(0).Select("IND = N'I'")
                    If ur2.Length > 0 Then
                        Dim UserRow As System.Data.DataRow
                        For Each UserRow In ur2
                            UserRow("USE_SYS") = f.BaseCurrency
                            UserRow = Nothing
                        Next
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A null or blank item leaves the picture, multi-scan control and scan mode unchanged. Any
    ''' other item reloads its picture, clears the multi-scan control and turns serial scan mode
    ''' off.
    ''' </summary>
    Private Sub ItemLookupEdit_Validated(sender As Object, e As EventArgs) Handles ItemLookupEdit.Validated
        If ItemLookupEdit.EditValue IsNot Nothing Then
            If ItemLookupEdit.EditValue.ToString().Trim() <> String.Empty Then
                OperationCommon.LoadPictureIntoBox(PicItem, ItemLookupEdit.EditValue.ToString().Trim(), f.CompanyID, f.DBConnection, True)
                Me.ClearMultiScanControl()
                Me.m_SerialScanMode = False
            End If
        End If
    End Sub

    Private Sub LayoutControlOUTSearchInfo_LayoutUpgrade(ByVal sender As Object, ByVal e As LayoutUpgadeEventArgs) Handles LayoutControlOUTSearchInfo.LayoutUpgrade
    End Sub

    ''' <summary>
    ''' The checks run in order and each later match overrides the earlier colour. A past ALRT_DATE
    ''' therefore wins over a positive QTY_AVAL, which wins over white. For example, a row with
    ''' QTY_AVAL 5 and ALRT_DATE yesterday ends up (250,83,41). EXP_CAL cells are always light
    ''' goldenrod yellow. Negative row handles are skipped.
    ''' </summary>
    Private Sub GridViewStockResult_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles GridViewStockResult.RowCellStyle
        Dim view As GridView = TryCast(sender, GridView)
        If e.RowHandle >= 0 Then
            If TryCast(view, ColumnView).GetRowCellDisplayText(e.RowHandle, "STATUS").Equals("") Then
                e.Appearance.BackColor = Color.White
            End If
            If Not Convert.IsDBNull(view.GetRowCellValue(e.RowHandle, "EXP_DATE")) Then
                ' Today is converted through its short date string, so the comparison is against
                ' midnight and an item expiring today still counts as unexpired.
                If CDate(view.GetRowCellValue(e.RowHandle, "EXP_DATE")) >= CDate(Today.ToShortDateString) Then
                    e.Appearance.BackColor = Color.White
                End If
            End If

            If Not Convert.IsDBNull(view.GetRowCellValue(e.RowHandle, "QTY_AVAL")) Then
                If CDbl(view.GetRowCellValue(e.RowHandle, "QTY_AVAL")) > 0 Then
                    e.Appearance.BackColor = Color.FromArgb(255, 128, 0)
                End If
            End If
            If Not Convert.IsDBNull(view.GetRowCellValue(e.RowHandle, "ALRT_DATE")) Then
                If CDate(view.GetRowCellValue(e.RowHandle, "ALRT_DATE")) < CDate(Today.ToShortDateString) Then
                    e.Appearance.BackColor = Color.FromArgb(250, 83, 41)
                End If
            End If

            If e.Column.FieldName = "EXP_CAL" Then
                e.Appearance.BackColor = Color.LightGoldenrodYellow
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only for QTY_STOR_MIN on a valid focused row. The cache must be filled before the
    ''' filter is applied, or the lookup would show no units for a newly seen item.
    ''' </summary>
    Private Sub GridViewStockResult_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles GridViewStockResult.ShowingEditor
        If GridViewStockResult.IsValidRowHandle(GridViewStockResult.FocusedRowHandle) AndAlso GridViewStockResult.FocusedColumn IsNot Nothing AndAlso GridViewStockResult.FocusedColumn Is GridViewStockResult.Columns("QTY_STOR_MIN") Then
            If GridViewStockResult.GetRowCellValue(GridViewStockResult.FocusedRowHandle, "IC").ToString().Trim() <> String.Empty Then
                AddUOMIntoHashTbl(GridViewStockResult.GetRowCellValue(GridViewStockResult.FocusedRowHandle, "IC").ToString().Trim())
            End If
            SetUOMFilterForSelectedRow(repUOMLookup, GridViewStockResult.FocusedRowHandle)
        End If
    End Sub
    ''' <summary>
    ''' Filters the lookup's view to rows whose IC matches the row's item code. A blank item code
    ''' keeps whatever filter was set before. An IndexOutOfRangeException is swallowed, which leaves
    ''' the editor as it was.
    ''' </summary>
    Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)
        Try
            If GridViewStockResult.RowCount > 0 AndAlso GridViewStockResult.IsValidRowHandle(Rowhandle) Then
                Dim ItemCode As String = String.Empty
                ItemCode = GridViewStockResult.GetRowCellValue(Rowhandle, "IC").ToString().Trim()
                If Not ItemCode.Trim.Equals(String.Empty) Then
                    CType(RepSender.View, GridView).ActiveFilterString = "IC = N" & "'" & f.EscapeSqlString(ItemCode).Trim() & "'"
                End If
                RepSender.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
            End If
        Catch ex1 As IndexOutOfRangeException
        End Try
    End Sub
    ''' <summary>
    ''' Goes to the database only when the cache has no rows for the item. An item that has no units
    ''' there is looked up again every time the editor opens.
    ''' </summary>
    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)
        Dim UOMRows() As DataRow = Me.dsItemUOMs.Tables("UOMs_Collection").Select("IC = N" & "'" & f.EscapeSqlString(ItemCode).Trim() & "'")
        If UOMRows.Length = 0 Then
            Me.LookupItemUOM(New String() {ItemCode})
        End If
    End Sub
    ''' <summary>
    ''' For each item code, gets its units through Common.LookupItemUOM and copies only the IC and
    ''' UOM values into the cache. It skips deleted rows and any pair the cache already holds, so
    ''' repeated calls add no duplicates.
    ''' </summary>
    Private Sub LookupItemUOM(ByVal ItemCodeCollection As String())
        Dim NewDs As System.Data.DataSet = Nothing
        For Each ITemStr As String In ItemCodeCollection
            NewDs = Common.LookupItemUOM(f.DBConnection, f.CompanyID, ITemStr, False, Nothing)
            If NewDs IsNot Nothing AndAlso NewDs.Tables.Count > 0 Then
                For Each row As DataRow In NewDs.Tables(0).Rows
                    If Not row.RowState = DataRowState.Deleted Then
                        Dim searchUOMRow As DataRow = Nothing
                        ' Rows.Find with two values needs UOMs_Collection to have a primary key on
                        ' IC and UOM, in that order.
                        searchUOMRow = Me.dsItemUOMs.Tables("UOMs_Collection").Rows.Find(
                                                                                                          {row("IC").ToString(), row("UOM").ToString()})
                        If searchUOMRow Is Nothing Then
                            Dim newr As DataRow = Nothing
                            newr = Me.dsItemUOMs.Tables("UOMs_Collection").NewRow()
                            newr("IC") = row("IC").ToString()
                            newr("UOM") = row("UOM").ToString()
                            Me.dsItemUOMs.Tables("UOMs_Collection").Rows.Add(newr)
                        End If
                    End If
                Next
            End If
        Next
        NewDs = Nothing
    End Sub

End Class
