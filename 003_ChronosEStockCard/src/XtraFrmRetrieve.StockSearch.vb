' Runs the stock search on the retrieve form and shows its results. SearchStock takes its criteria
' from one of two places: a completed advanced search held in m_AdvanceSearchCriteria, or, in
' normal mode, the field rows in m_DS that BuildStockTableFilter turns into a filter, plus the
' item chosen in ItemLookupEdit. It hands the assembled SearchOUTParams to clsOUT, using a
' serial-number lookup when a serial filter is the only criterion, and stores the outcome in
' m_SearchStockOutResult. BindDS_SearchStockOutResult then reads that shared result to load item
' images, bind the grid and fill the cover flow. An optional progress form is opened by
' ShowProgress, moved to 25, 50 and 100, and closed by EndProgress.
Imports DevExpress.XtraEditors
Imports System.Text
Imports LibCPMControl.DataControl
Imports System.Data.SqlClient
Imports clsCompanyMenuIcon
Imports clsPDAActivation
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports

Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Criteria from the advanced search, created with the form, so the Nothing checks below pass
    ''' unless it is replaced. In normal mode BuildStockTableFilter overwrites its stock-table
    ''' filter builder.
    ''' </summary>
    Private m_AdvanceSearchCriteria As New AdvancedSearchResult
    ''' <summary>
    ''' Last search outcome, written by SearchStock and read by BindDS_SearchStockOutResult. A
    ''' failed search replaces it just as a successful one does.
    ''' </summary>
    Private m_SearchStockOutResult As SearchOUTResult
    ' The search-information fields the form loads (CreateRuntimeCustomizeControlForAdvancedSearch).
    Private ReadOnly Property m_DS As DataSet
        Get
            Return DsInField
        End Get
    End Property
    ''' <summary>
    ''' Set only between ShowProgress and EndProgress. The SetProgressValue calls in SearchStock
    ''' rely on it, so they sit behind the same flag that opens it.
    ''' </summary>
    Private mProgressForm As XtrafrmProgress


#Region " Search Function "

    ''' <summary>
    ''' Rebuilds the stock-table filter from the non-deleted field rows whose item column is filled,
    ''' joining clauses with the AND text. Each value is checked against its data type. On the first
    ''' invalid value a message is shown, the AND just appended is cut off by restoring the saved
    ''' length, and the method returns with the earlier clauses kept. The display filter is not
    ''' touched here.
    ''' </summary>
    Private Sub BuildStockTableFilter()

        ' A fresh builder on each call, so clauses from a previous search never carry over.
        m_AdvanceSearchCriteria.m_strStockTableFilter = New StringBuilder

        With m_DS.Tables(0)
            For Each lvDRV As DataRow In .Rows
                If lvDRV.RowState <> DataRowState.Deleted Then
                    If lvDRV(Me.tbSelectFields.ItemColumn).ToString.Trim = String.Empty Then
                        Continue For
                    End If
                    ' Length before this row's AND is appended; restoring it undoes the whole row
                    ' when validation fails.
                    Dim lvFilterLength As Integer = m_AdvanceSearchCriteria.m_strStockTableFilter.Length
                    ' The AND text goes only between clauses, so the first clause gets none.
                    If m_AdvanceSearchCriteria.m_strStockTableFilter.ToString.Trim <> String.Empty Then
                        m_AdvanceSearchCriteria.m_strStockTableFilter.Append(Me.tbSearchCriteria.ANDCriteria)
                    End If

                    ' Each branch writes alias.[column], then an operator and the value; the data
                    ' type text decides the operator and the quoting.
                    Select Case lvDRV(Me.tbSelectFields.DataTypeColumn).ToString
                        Case StockFilterMetaData.STRING_TYPE
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(Me.tbSelectFields.TableAlias & ".[")
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(lvDRV(Me.tbSelectFields.DBColumn).ToString)
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append("] " & tbSearchCriteria.LIKECriteriaWithQuote)
                            ' Free text goes through FixSQLString because it lands inside a quoted
                            ' literal; the date, Y/N and numeric values are validated instead.
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(GlobalVariables.FixSQLString(lvDRV(tbSelectFields.Value).ToString))
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(tbSearchCriteria.QuoteWOComma)

                        Case StockFilterMetaData.DATE_TYPE
                            If Not IsDate(lvDRV(Me.tbSelectFields.Value).ToString.Trim) Then
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_INVALID_DATE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                m_AdvanceSearchCriteria.m_strStockTableFilter.Length = lvFilterLength
                                Exit Sub
                            End If

                            'Assume that user enter date in system format
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(Me.tbSelectFields.TableAlias & ".[")
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(lvDRV(tbSelectFields.DBColumn).ToString)
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append("] " & Me.tbSearchCriteria.EQUALCriteriaWOQuote)
                            ' The parsed date is rewritten in gSystemDateFormat, so any form
                            ' IsDate accepted reaches the filter in one fixed format inside the
                            ' quotes.
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(Format(CDate(lvDRV(Me.tbSelectFields.Value).ToString), GlobalVariables.gSystemDateFormat))
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(Me.tbSearchCriteria.QuoteWOComma)

                        Case StockFilterMetaData.BOOL_TYPE
                            ' Only Y or N is accepted, in either case and with surrounding spaces
                            ' trimmed.
                            If lvDRV(Me.tbSelectFields.Value).ToString.Trim.ToUpper <> "Y" AndAlso _
                                lvDRV(Me.tbSelectFields.Value).ToString.Trim.ToUpper <> "N" Then
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_INVALID_BOOL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                m_AdvanceSearchCriteria.m_strStockTableFilter.Length = lvFilterLength
                                Exit Sub
                            End If

                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(Me.tbSelectFields.TableAlias & ".[")
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(lvDRV(tbSelectFields.DBColumn).ToString)
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append("] " & Me.tbSearchCriteria.EQUALCriteriaWithQuote)
                            ' The value is appended trimmed but not uppercased; the
                            ' check above only requires it to read Y or N once trimmed, in any
                            ' case.
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(lvDRV(Me.tbSelectFields.Value).ToString.Trim)
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(Me.tbSearchCriteria.QuoteWOComma)

                        Case StockFilterMetaData.NUMERIC_TYPE
                            If Not IsNumeric(lvDRV(Me.tbSelectFields.Value).ToString) Then
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_INVALID_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                m_AdvanceSearchCriteria.m_strStockTableFilter.Length = lvFilterLength
                                Exit Sub
                            End If

                            ' Zero passes; only negative numbers are refused.
                            If CDbl(lvDRV(Me.tbSelectFields.Value).ToString) < 0 Then
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                m_AdvanceSearchCriteria.m_strStockTableFilter.Length = lvFilterLength
                                Exit Sub
                            End If

                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(Me.tbSelectFields.TableAlias & ".[")
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(lvDRV(Me.tbSelectFields.DBColumn).ToString)
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append("] " & Me.tbSearchCriteria.EQUALCriteriaWOQuote)
                            ' Written with the invariant culture so the decimal separator is a
                            ' dot: 1,5 typed under a comma-decimal culture goes out as 1.5. No
                            ' quotes are added around numbers.
                            m_AdvanceSearchCriteria.m_strStockTableFilter.Append(CDbl(lvDRV(Me.tbSelectFields.Value).ToString).ToString(System.Globalization.CultureInfo.InvariantCulture))
                    End Select
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Assembles the search parameters, runs the search through clsOUT and binds the result;
    ''' BShowProgressForm decides whether a progress form is shown and advanced. In normal mode it
    ''' returns early, with the cursor reset, when there is neither a stock filter nor an item.
    ''' </summary>
    Public Sub SearchStock(ByVal BShowProgressForm As Boolean)

        Cursor = Cursors.WaitCursor

        Dim lvCriteria As New SearchOUTParams
        Dim lvLookupItemAdded As Boolean = False
        ' Advanced mode applies only after the advanced search reported success; otherwise the
        ' form's own field rows and lookup item are used.
        If m_AdvanceSearchCriteria IsNot Nothing AndAlso m_AdvanceSearchCriteria.m_SearchOK Then
            'For Advance Filter
            If ItemLookupEdit.EditValue IsNot Nothing AndAlso ItemLookupEdit.EditValue.ToString.Trim <> String.Empty AndAlso _
                m_AdvanceSearchCriteria.m_strItemCodeFilter.ToString = String.Empty Then
                ' The lookup item is added only when the advanced search gave no item code filter,
                ' so an advanced item code wins. It goes into this search's criteria only, so
                ' m_AdvanceSearchCriteria keeps its own item code filter.
                lvCriteria.m_StrItemCodeFilter = String.Concat( _
                                                                Me.tbSearchCriteria.ANDCriteria, _
                                                                GlobalVariables.FixSQLString(ItemLookupEdit.EditValue.ToString), _
                                                                Me.tbSearchCriteria.QuoteWOComma)
                ' Remembered so the advanced item code copy below is skipped and the serial-number
                ' shortcut is not taken.
                lvLookupItemAdded = True
            End If

            lvCriteria.m_SerialNoFilter = m_AdvanceSearchCriteria.m_strSerialNoFilter.ToString
            lvCriteria.m_StrDisplaySerialNoFilter = m_AdvanceSearchCriteria.m_strDisplaySerialNoFilter.ToString
            If Not lvLookupItemAdded Then lvCriteria.m_StrItemCodeFilter = m_AdvanceSearchCriteria.m_strItemCodeFilter.ToString
            lvCriteria.m_StrDisplayItemCodeFilter = m_AdvanceSearchCriteria.m_strDisplayItemCodeFilter.ToString
            lvCriteria.m_StrLocationFilter = m_AdvanceSearchCriteria.m_strLocationCodeFilter.ToString
            lvCriteria.m_StrDisplayLocationFilter = m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter.ToString
            lvCriteria.m_StrStockFilter = m_AdvanceSearchCriteria.m_strStockTableFilter.ToString
            lvCriteria.m_StrDisplayStockFilter = m_AdvanceSearchCriteria.m_strDisplayStockTableFilter.ToString

        Else
            'For Normal Filter
            BuildStockTableFilter()

            'Check no seach criterian of Stock table field
            If m_AdvanceSearchCriteria.m_strStockTableFilter.ToString.Trim <> String.Empty Then
                lvCriteria.m_StrStockFilter = m_AdvanceSearchCriteria.m_strStockTableFilter.ToString
                lvCriteria.m_StrDisplayStockFilter = m_AdvanceSearchCriteria.m_strDisplayStockTableFilter.ToString
            End If

            ' With no stock-table clause an item from the lookup is required, so a search with
            ' neither is refused.
            If lvCriteria.m_StrStockFilter.ToString.Trim = String.Empty Then
                'No filter for stock, only different item code
                If ItemLookupEdit.EditValue Is Nothing OrElse ItemLookupEdit.EditValue.ToString.Trim = String.Empty Then
                    'Error message to remind the user the system need other condition
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_CANNOT_SEARCH_NO_ITEM,
                                        My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            ' The item filter is the AND text, the escaped code and a closing quote, while the
            ' display filter takes the raw code.
            If ItemLookupEdit.EditValue IsNot Nothing AndAlso ItemLookupEdit.EditValue.ToString.Trim <> String.Empty Then
                lvCriteria.m_StrItemCodeFilter = String.Concat( _
                                                 Me.tbSearchCriteria.ANDCriteria, _
                                                 GlobalVariables.FixSQLString(ItemLookupEdit.EditValue.ToString), _
                                                 Me.tbSearchCriteria.QuoteWOComma)
                lvCriteria.m_StrDisplayItemCodeFilter = ItemLookupEdit.EditValue.ToString
            End If
        End If

        'Set Item code and item group code to contain at selected model only (Support multiple selected model)
        SetSelectedModelFilter(lvCriteria)

        lvCriteria.m_CompanyID = GlobalVariables.gCompanyID

        lvCriteria.GetAllStockInfo = ReturnStockResultList.FullStockTable

        'Call retrieve stock
        If BShowProgressForm Then
            ShowProgress()
        End If

        If BShowProgressForm Then 'Progress +25

            ' The progress form exists here because ShowProgress ran under the same flag.
            mProgressForm.SetProgressValue(25)
        End If

        If m_AdvanceSearchCriteria IsNot Nothing Then
            'Mode of advance filter

            'Check if only key in serial no then call retrieve stock by serial no
            If m_AdvanceSearchCriteria.m_strSerialNoFilter.ToString <> String.Empty AndAlso _
               m_AdvanceSearchCriteria.m_strItemCodeFilter.ToString.Trim = String.Empty AndAlso Not lvLookupItemAdded AndAlso _
               m_AdvanceSearchCriteria.m_strLocationCodeFilter.ToString.Trim = String.Empty AndAlso _
               m_AdvanceSearchCriteria.m_strStockTableFilter.ToString.Trim = String.Empty Then

                ' Reached only when a serial filter is the sole criterion, with no item code,
                ' lookup item, location or stock-table filter. DefaultRetrieveQty is set only for
                ' this lookup.
                lvCriteria.DefaultRetrieveQty = True

                m_SearchStockOutResult = clsOUT.SearchStockBySerialNo(lvCriteria, GlobalVariables.gConnection)
            Else
                m_SearchStockOutResult = clsOUT.SearchStockCommon(lvCriteria, GlobalVariables.gConnection)
            End If
        Else
            'Normal search mode
            m_SearchStockOutResult = clsOUT.SearchStockCommon(lvCriteria, GlobalVariables.gConnection)
        End If

        lvCriteria = Nothing

        If BShowProgressForm Then 'Progress +25

            mProgressForm.SetProgressValue(50)
        End If

        If m_SearchStockOutResult IsNot Nothing Then
            ' Status 0 is success, and -1, -2 and -3 show the returned message; other nonzero
            ' codes show nothing here.
            Select Case m_SearchStockOutResult.m_ReturnStatusCode
                Case 0
                    Exit Select
                Case Else
                    If m_SearchStockOutResult.m_ReturnStatusCode = -1 OrElse m_SearchStockOutResult.m_ReturnStatusCode = -2 _
                        OrElse m_SearchStockOutResult.m_ReturnStatusCode = -3 Then
                        XtraMessageBox.Show(Me.LookAndFeel, m_SearchStockOutResult.m_ReturnStatusMsg, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If


            End Select

            ' Any negative status still binds the stored result, then finishes the progress form
            ' and returns before the grid is focused. Positive codes fall through to the normal
            ' path.
            If m_SearchStockOutResult.m_ReturnStatusCode < 0 Then
                'Still display the previous stock result grid
                Call BindDS_SearchStockOutResult(BShowProgressForm)


                Cursor = Cursors.Default
                If BShowProgressForm Then
                    mProgressForm.SetProgressValue(100)
                End If

                If BShowProgressForm Then
                    EndProgress()
                End If
                Exit Sub

            End If
        End If

        'BindDS_SearchStockResult
        Call BindDS_SearchStockOutResult(BShowProgressForm)


        If BShowProgressForm Then
            mProgressForm.SetProgressValue(100)
        End If

        If BShowProgressForm Then
            EndProgress()
        End If

        Me.Cursor = Cursors.Default

        ' Focus moves to the first row and first column of the result grid.
        GridViewStockResult.Focus()
        GridViewStockResult.FocusedRowHandle = 0
        GridViewStockResult.FocusedColumn = GridViewStockResult.Columns(0)
    End Sub

    ''' <summary>
    ''' The Search button always runs with the progress form shown.
    ''' </summary>
    Private Sub cmdSearch_Search_Stock(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearch.Click
        SearchStock(True)
    End Sub
#End Region

#Region " Progress Form Function "

    ''' <summary>
    ''' Repaints this form first so it is drawn before the progress form appears, then creates and
    ''' shows a new progress form, passing this form to it.
    ''' </summary>
    Protected Overridable Sub ShowProgress()
        If Me IsNot Nothing Then
            Me.Update()
        End If

        mProgressForm = New XtrafrmProgress(Me, False)
        mProgressForm.Show()
        mProgressForm.Refresh()
    End Sub

    ''' <summary>
    ''' Disposes the form opened by ShowProgress and clears the field; calling it without a form
    ''' open would fail on the Nothing reference.
    ''' </summary>
    Protected Overridable Sub EndProgress()
        mProgressForm.Dispose()
        mProgressForm = Nothing
    End Sub

    ''' <summary>
    ''' Binds the stored result into the grid, loading item images first when it has rows, and then
    ''' feeds the cover flow. Does nothing when no result is stored.
    ''' </summary>
    Private Sub BindDS_SearchStockOutResult(ByVal pShowProgressForm As Boolean)
        Dim lvIndex As Integer

        If m_SearchStockOutResult IsNot Nothing Then
            'If DataSet is nothing, search stock will return nothing
            If m_SearchStockOutResult.m_ReturnDataSet IsNot Nothing AndAlso _
               m_SearchStockOutResult.m_ReturnDataSet.Tables.Count > 0 AndAlso m_SearchStockOutResult.m_ReturnDataSet.Tables(0).Rows.Count > 0 Then
                Dim lvDS As New DataSet
                Dim myLib As New DataSetHelper

                ' Distinct item codes from the first result table go into a table named by
                ' ST_CODES.
                lvDS.Tables.Add(myLib.SelectDistinct(clsGeneral.ST_CODES.ToString, m_SearchStockOutResult.m_ReturnDataSet.Tables(0), clsItem.DBF_ITEMCODE, Nothing))

                If lvDS.Tables.Contains(clsGeneral.ST_CODES.ToString) AndAlso lvDS.Tables(clsGeneral.ST_CODES.ToString).Rows.Count > 0 Then
                    Dim lvItemCodeString As String = String.Empty
                    ' Builds one string of escaped codes, each wrapped in QuoteWOComma and
                    ' separated by COMMA_DELIMITER, with no delimiter before the first.
                    For lvIndex = 0 To lvDS.Tables(clsGeneral.ST_CODES.ToString).Rows.Count - 1
                        If lvIndex <> 0 Then
                            lvItemCodeString &= clsGeneral.COMMA_DELIMITER
                        End If

                        lvItemCodeString &= tbSearchCriteria.QuoteWOComma & GlobalVariables.FixSQLString(lvDS.Tables(clsGeneral.ST_CODES.ToString).Rows(lvIndex)(clsItem.DBF_ITEMCODE).ToString()) & tbSearchCriteria.QuoteWOComma
                    Next

                    If lvItemCodeString.Trim <> String.Empty Then
                        Call SearchItemImage(lvItemCodeString)
                    End If

                End If
                lvDS.Dispose()
                lvDS = Nothing
                myLib = Nothing

                Call BindDataSetIntoGridView(m_SearchStockOutResult.m_ReturnDataSet, pShowProgressForm)
            Else
                ' Missing or empty data still goes to the grid binding, which receives it as it
                ' is.
                Call BindDataSetIntoGridView(m_SearchStockOutResult.m_ReturnDataSet, pShowProgressForm)
            End If

            ' Collects distinct Stock11 values in grid order; rows X, Y, X give X, Y. The array
            ' goes to the cover flow even when it is empty.
            Dim lvList As New List(Of String)
            If GridViewStockResult.RowCount > 0 Then
                For lvCount = 0 To GridViewStockResult.RowCount - 1
                    If Not lvList.Contains(GridViewStockResult.GetRowCellValue(lvCount, "Stock11").ToString()) Then
                        lvList.Add(GridViewStockResult.GetRowCellValue(lvCount, "Stock11").ToString())
                    End If
                Next
            End If
            ShowImageToCoverFlow(lvList.ToArray())
        End If

    End Sub

#End Region

End Class
