' Maintains a grid of currency conversion rows on a form: adding, deleting and validating rows
' before they are edited into a table of dsDetail. Each row pairs two currency codes with a
' from-date and a to-date. cmdAddNew_Click and cmdDelete_Click change the table, and
' GridViewCurrencyConvert_ValidatingEditor checks each edited cell as it is committed. Both rely
' on CheckISCurrencyInUsed, which asks clsCurrency whether a saved row's pair and period are in
' use, and on IsValidDateRange, which rejects any period that overlaps another grid row with the
' same pair. Only unsaved rows skip the in-use check, so they can be changed or removed freely.
Imports Chronos.EStockCard.FwClass
Imports Chronos.EStockCard.CoreClassLib
Imports System.Data.DataView
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmCurrency
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables & Declare"

#End Region


#Region "Form Current Convert"


#End Region

#Region "Form Current Convert"


    ''' <summary>
    ''' Builds the new row from the table's schema, stamps it with the trimmed code from txtCode,
    ''' then moves the grid focus to the last row and a set column so the user can type straight
    ''' into it.
    ''' </summary>
    Private Sub cmdAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddNew.Click
        Dim newRow1 As DataRow = Nothing


        ' NewRow only creates a detached row with the table's columns; the row does not join the
        ' table until Rows.Add below.
        newRow1 = dsDetail.Tables(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2320760)).NewRow()

        newRow1(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2320796)) = txtCode.Text.Trim
        dsDetail.Tables(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2320818)).Rows.Add(newRow1)


        ' Row handles start at 0, so RowCount - 1 is the last row; with 3 rows the focus goes to
        ' handle 2.
        GridViewCurrencyConvert.FocusedRowHandle = GridViewCurrencyConvert.RowCount - 1
        GridViewCurrencyConvert.FocusedColumn = GridViewCurrencyConvert.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2320854))

    End Sub

    ''' <summary>
    ''' Removes the focused conversion row, but only when a row is highlighted and the row is not
    ''' reported as in use.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim dr As DataRow


        If GridViewCurrencyConvert.SelectedRowsCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show( _
                LookAndFeel, _
                My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, _
                My.Resources.Msg_Title_INFO, _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The selection count only gates the action; the row actually deleted is the focused one.
        dr = GridViewCurrencyConvert.GetDataRow(GridViewCurrencyConvert.FocusedRowHandle)

        ' A row with a bad handle also counts as in use in CheckISCurrencyInUsed, so the delete
        ' stops here rather than failing on a missing row.
        If CheckISCurrencyInUsed(GridViewCurrencyConvert.FocusedRowHandle) Then
            DevExpress.XtraEditors.XtraMessageBox.Show( _
                LookAndFeel, _
                Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2320872), _
                My.Resources.Msg_Title_Alert, _
                System.Windows.Forms.MessageBoxButtons.OK, _
                System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' When this column holds a value, every row of a dsDetail table that matches the filter
        ' built from the row's value is deleted. When it is DBNull, only the focused grid row is
        ' removed.
        If Not Convert.IsDBNull(dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2320954))) Then
            Dim drSet() As DataRow
            drSet = dsDetail.Tables(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2320962)).Select(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2320998) & dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321010)).ToString & "")
            If drSet.Length > 0 Then
                For Each drRow As DataRow In drSet
                    ' Calling Delete on a row that is already Deleted throws in ADO.NET, so such
                    ' rows are skipped. Delete marks saved rows Deleted and drops rows that were
                    ' only Added.
                    If drRow.RowState <> DataRowState.Deleted Then
                        drRow.Delete()
                    End If
                Next
            End If

        Else
            GridViewCurrencyConvert.DeleteRow(GridViewCurrencyConvert.FocusedRowHandle)
        End If

    End Sub

    Private Sub GridViewCurrencyConvert_InvalidValueException(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles GridViewCurrencyConvert.InvalidValueException
    End Sub

    ''' <summary>
    ''' Checks each cell edit before it is committed and picks a branch by the focused column.
    ''' Setting e.Valid to False keeps the editor open, and e.ErrorText supplies the message shown
    ''' when it is set.
    ''' </summary>
    Private Sub GridViewCurrencyConvert_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles GridViewCurrencyConvert.ValidatingEditor
        ' With no focused column there is nothing to compare against, so the edit passes
        ' unchecked.
        If GridViewCurrencyConvert.FocusedColumn Is Nothing Then Exit Sub
        Dim RowHandle As Integer = GridViewCurrencyConvert.FocusedRowHandle
        ' This branch runs only when the other checked cell of the row is still blank, so it fills
        ' in defaults just once.
        If GridViewCurrencyConvert.FocusedColumn Is GridViewCurrencyConvert.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321018)) AndAlso GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321036)).ToString.Trim = String.Empty Then
            Dim strCurr As String = (GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321058))).ToString
            Dim strCustCurr As String = e.Value.ToString()
            Dim obj As Object
            ' Compute runs an aggregate over the table, filtered by the row's value and the value
            ' being entered. With no matching rows it returns DBNull, and then nothing is filled
            ' in.
            obj = dsDetail.Tables(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321080)).Compute(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321116), Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321144) & strCurr & Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321170) & strCustCurr & Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321204))
            If Not obj Is Nothing Then
                If Not Convert.IsDBNull(obj) Then
                    ' The two dates are derived from the computed date D: the first column gets D
                    ' + 1 day and the second gets D + 2 days. If D is day 10, they become day 11
                    ' and day 12.
                    Dim MaxEndDate As Date = DateAdd(DateInterval.Day, 1, CDate(obj))
                    GridViewCurrencyConvert.GetDataRow(RowHandle).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321210)) = MaxEndDate
                    GridViewCurrencyConvert.RefreshRow(RowHandle)
                    MaxEndDate = DateAdd(DateInterval.Day, 2, CDate(obj))
                    GridViewCurrencyConvert.GetDataRow(RowHandle).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321232)) = MaxEndDate
                    GridViewCurrencyConvert.RefreshRow(RowHandle)
                    ' Moves the focus to the next column for the user once the defaults are
                    ' written.
                    GridViewCurrencyConvert.FocusedColumn = GridViewCurrencyConvert.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321250))
                    e.Valid = True

                End If

            End If

        ElseIf GridViewCurrencyConvert.FocusedColumn Is GridViewCurrencyConvert.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321268)) Then
            ' Both checked cells must already hold values before the date is shifted and checked.
            If Not GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321290)).ToString = String.Empty Then
                If Not GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321312)).ToString = String.Empty Then
                    Dim CurrCode As String = (GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321330))).ToString
                    Dim CustCurrCode As String = (GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321352))).ToString
                    ' A blank date is let through without any range check.
                    If e.Value Is Nothing OrElse Common.GetString(e.Value).Trim = String.Empty Then Exit Sub
                    Dim FromDate As Date = Date.Parse(e.Value.ToString())
                    Dim ToDate As Date = Date.Parse((GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321370))).ToString)
                    ' Moves the end date by the same number of days as the start, so the period
                    ' keeps its length. If the old start is day 5 and the new one is day 8, the
                    ' difference is 3, and an end of day 12 becomes day 15.
                    Dim DateDiffer As Long = DateDiff(DateInterval.Day, Date.Parse(GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321388)).ToString), FromDate)
                    Dim CurrToDate As Date = DateAdd(DateInterval.Day, DateDiffer, ToDate)
                    ' The shifted period is checked against every other row of the same pair
                    ' before anything is written.
                    If IsValidDateRange(CurrCode, CustCurrCode, FromDate, CurrToDate, GridViewCurrencyConvert.FocusedRowHandle) = False Then
                        e.Valid = False
                        Exit Sub
                    End If
                    ' The new end date is written only after the check passes, so a rejected edit
                    ' leaves the row unchanged.
                    GridViewCurrencyConvert.GetDataRow(GridViewCurrencyConvert.FocusedRowHandle).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321410)) = CurrToDate
                End If
            End If
        ElseIf GridViewCurrencyConvert.FocusedColumn Is GridViewCurrencyConvert.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321428)) Then
            ' Checks an edited end date: it must not fall before the row's start date or overlap
            ' another row of the same pair.
            Dim strCurr As String = (GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321446))).ToString
            Dim strCustCurr As String = (GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321468))).ToString
            If GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321486)).ToString = String.Empty Then
                Exit Sub
            End If
            ' A blank value is accepted, which leaves the end date open to be filled in later.
            If e.Value Is Nothing OrElse Common.GetString(e.Value).Trim = String.Empty Then Exit Sub
            Dim dtFromDate As Date = Date.Parse(GridViewCurrencyConvert.GetDataRow(RowHandle).Item(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321508)).ToString)
            ' CDate compares the edited value as a date. An end of day 4 against a start of day 5
            ' is rejected with a resource message.
            If CDate(e.Value) < dtFromDate Then
                e.Valid = False
                e.ErrorText = My.Resources.Msg_SET_CURRENCY_TO_DATE_GT_FROM_DATE
            End If

            ' Without both currency cells there is no pair to compare, so the overlap check is
            ' skipped.
            If GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321530)).ToString = String.Empty Then
                Exit Sub
            End If
            If GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321552)).ToString = String.Empty Then
                Exit Sub
            End If
            Dim CurrCode As String = (GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321570))).ToString
            Dim CustCurrCode As String = (GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321592))).ToString
            Dim FromDate As Date = Date.Parse((GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321610))).ToString)
            Dim ToDate As Date = Date.Parse(e.Value.ToString())
            ' The start date comes from the row and the end date is the value being typed. This is
            ' the overlap test for the new end.
            If IsValidDateRange(CurrCode, CustCurrCode, FromDate, ToDate, GridViewCurrencyConvert.FocusedRowHandle) = False Then
                e.Valid = False
            End If

        ElseIf GridViewCurrencyConvert.FocusedColumn Is GridViewCurrencyConvert.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321632)) Then
            ' A missing or blank currency value is accepted without checks.
            If e.Value Is Nothing Then Exit Sub
            If Common.GetString(e.Value).Trim = String.Empty Then Exit Sub
            ' The in-use check runs only when the new value differs from f.BaseCurrency.
            If CStr(e.Value) <> f.BaseCurrency Then
                ' A saved row whose pair and period are in use may not have this currency changed.
                ' The edit is refused with an error text.
                If CheckISCurrencyInUsed(GridViewCurrencyConvert.FocusedRowHandle) Then
                    e.ErrorText = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321650)
                    e.Valid = False
                    Exit Sub
                End If
            End If


            Dim CurrCode As String = (GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321752))).ToString()
            Dim CustCurrCode As String = (e.Value).ToString()
            ' When the date cells are empty, these variables stay at the Date default value and
            ' are passed to IsValidDateRange as they are.
            Dim FromDate As Date
            Dim ToDate As Date
            If Not GridViewCurrencyConvert.GetRowCellValue(GridViewCurrencyConvert.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321774)).ToString = String.Empty Then
                FromDate = Date.Parse((GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321796))).ToString)
            End If

            If Not GridViewCurrencyConvert.GetRowCellValue(GridViewCurrencyConvert.FocusedRowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321818)).ToString = String.Empty Then
                ToDate = Date.Parse((GridViewCurrencyConvert.GetRowCellValue(RowHandle, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321840))).ToString)
            End If
            ' The pair is checked with the newly chosen currency, so a change that makes the row
            ' collide with another row of that pair is refused.
            If IsValidDateRange(CurrCode, CustCurrCode, FromDate, ToDate, GridViewCurrencyConvert.FocusedRowHandle) = False Then
                e.Valid = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Returns True when the row at RowHandle is treated as in use. An invalid handle gives True,
    ''' while rows in the Added or Deleted state give False. For any other row, the answer comes
    ''' from clsCurrency.IsCurrencyInUsed, given the row's pair, f.CompanyID and its dates.
    ''' </summary>
    Protected Function CheckISCurrencyInUsed(ByVal RowHandle As Integer) As Boolean

        Dim result As Boolean = False


        If GridViewCurrencyConvert.IsValidRowHandle(RowHandle) = False Then Return True

        Dim dr As DataRow = GridViewCurrencyConvert.GetDataRow(RowHandle)


        Dim rowState As System.Data.DataRowState = dr.RowState
        ' Added rows have not been saved, so nothing elsewhere can be using them yet. Deleted rows
        ' are skipped as well, since their values cannot be read.
        If rowState = DataRowState.Added Then
            Return False
        ElseIf rowState = DataRowState.Deleted Then
            Return False
        End If

        ' The date 1800-01-01 marks "no date". A cell that IsDate does not accept leaves the
        ' variable at this mark.
        Dim FromDate As New Date(1800, 1, 1)
        If IsDate(dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321858))) Then
            FromDate = CType((dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321880))), Date)
        End If
        Dim ToDate As New Date(1800, 1, 1)
        If IsDate(dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321902))) Then
            ToDate = CType((dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321920))), Date)
        End If
        Dim CurrCode As String = String.Empty
        CurrCode = (Common.GetString((dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321938)))))
        Dim CustCurrCode As String = String.Empty
        CustCurrCode = (Common.GetString((dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321960)))))
        ' The lookup through f.DBConnection runs only when the code, the start date and the end
        ' date are all present. Otherwise the result stays False.
        If CurrCode.Trim <> String.Empty Then
            If FromDate <> New DateTime(1800, 1, 1) Then
                If ToDate <> New DateTime(1800, 1, 1) Then

                    Dim currClass As New clsCurrency(f.DBConnection)
                    If currClass.IsCurrencyInUsed(CurrCode, CustCurrCode, f.CompanyID, FromDate, ToDate) Then
                        result = True
                    End If

                End If
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns False when FromDate is after ToDate, with no message. It also returns False when the
    ''' period overlaps any other grid row with the same FromCurr and ToCurr pair; in that case it
    ''' shows an error box and stops at the first clash. Otherwise it returns True.
    ''' </summary>
    Protected Function IsValidDateRange(ByVal FromCurr As String, ByVal ToCurr As String, ByVal FromDate As Date, ByVal ToDate As Date, ByVal CurrentRowIndex As Integer) As Boolean
        Dim Flag As Boolean = True
        If FromDate > ToDate Then
            Flag = False
            Return Flag
        End If
        Dim grd As DevExpress.XtraGrid.Views.Grid.GridView
        grd = CType(GridViewCurrencyConvert, GridView)
        ' The loop walks indexes 0 to RowCount - 1 and skips the index equal to CurrentRowIndex,
        ' so the row being edited is not compared with itself.
        If GridViewCurrencyConvert.RowCount > 0 Then
            For i As Integer = 0 To grd.RowCount - 1
                If i <> CurrentRowIndex Then
                    If Common.GetString(grd.GetRowCellValue(i, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2321978))) = FromCurr And Common.GetString(grd.GetRowCellValue(i, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2322000))) = ToCurr Then
                        ' The first clash test asks whether the new start falls inside the other
                        ' row's period, bounds included. Against an existing period of days 10 to
                        ' 20, a start of day 20 already clashes.
                        If FromDate >= Common.GetDateTime(grd.GetRowCellValue(i, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2322018))) And FromDate <= Common.GetDateTime(grd.GetRowCellValue(i, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2322040))) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show( _
                                LookAndFeel, _
                                My.Resources.Msg_SET_CURRENCY_Invalid_Date_Range, _
                                My.Resources.Msg_Title_ERR, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                            Return False
                        End If
                        ' The second clash test asks whether the new end falls inside the other
                        ' period. For example, days 5 to 10 clash with days 10 to 20.
                        If ToDate >= Common.GetDateTime(grd.GetRowCellValue(i, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2322058))) And ToDate <= Common.GetDateTime(grd.GetRowCellValue(i, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2322080))) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show( _
                                LookAndFeel, _
                                My.Resources.Msg_SET_CURRENCY_Invalid_Date_Range, _
                                My.Resources.Msg_Title_ERR, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                            Return False
                        End If
                        ' The third clash test catches a new period that encloses the other one
                        ' completely. Days 5 to 25 around days 10 to 20 pass the first two tests
                        ' and fail here, while days 5 to 9 pass all three.
                        If FromDate <= Common.GetDateTime(grd.GetRowCellValue(i, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2322098))) And ToDate >= Common.GetDateTime(grd.GetRowCellValue(i, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2322120))) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show( _
                                LookAndFeel, _
                                My.Resources.Msg_SET_CURRENCY_Invalid_Date_Range, _
                                My.Resources.Msg_Title_ERR, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
                            Return False
                        End If
                    End If
                End If
            Next
        End If

        Return Flag
    End Function


#End Region 'Form Current Convert

End Class
