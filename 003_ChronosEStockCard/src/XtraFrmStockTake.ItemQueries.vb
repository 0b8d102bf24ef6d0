' Two stock-take item lookups run queries over the connection held by the passed DBsetting. They
' show any exception in a DevExpress error box instead of rethrowing it. One fills a DataSet with
' the item codes that fall between two bounds. The other gathers the distinct item codes recorded
' for a lot document and returns them as a list and as an OR-joined filter on ICODE.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when at least one row came back. After an exception, dsItems keeps
    ''' whatever was filled, and that row check still decides the result.
    ''' </summary>
    Private Function GetItemCodesInRange(ByRef dbSet As DBsetting, ByVal fromCode As String, ByVal toCode As String, ByRef dsItems As DataSet) As Boolean
        dsItems = New DataSet
        Try
            Dim sqlAt As New SqlClient.SqlDataAdapter

            Dim sSQL As New System.Text.StringBuilder

            sqlAt = New SqlClient.SqlDataAdapter
            ' Both bounds are inclusive string comparisons, so with "A100" and "A200" the code
            ' "A1500" is included because it sorts between them.
            sSQL.Append("SELECT ICODE FROM [ICD03] with(nolock) WHERE ICODE >='")
            sSQL.Append(SafeSqlLiteral(fromCode))
            sSQL.Append("' AND ICODE <='")
            sSQL.Append(SafeSqlLiteral(toCode))
            sSQL.Append("' Order By ICODE")

            With sqlAt
                .SelectCommand = New SqlClient.SqlCommand
                .SelectCommand.Connection = dbSet.DBConnection
                .SelectCommand.CommandText = sSQL.ToString
                .Fill(dsItems, "ICD03")
                .Dispose()
            End With

        Catch ex As Exception
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        If dsItems.Tables.Count > 0 AndAlso dsItems.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' bStatus becomes True only after the loop finishes. A document with no lot rows therefore
    ''' gives True with an empty list and an empty filter.
    ''' </summary>
    Private Function GetLotDocumentItems(ByRef dbSet As DBsetting, ByVal docNo As String, ByVal docType As String) As SearchItemResult
        Dim result As New SearchItemResult
        Try
            Dim strWhere As New System.Text.StringBuilder
            Dim sqlAt As New SqlClient.SqlDataAdapter

            result.bStatus = False
            sqlAt = New SqlClient.SqlDataAdapter


            Dim dsLot As DataSet = New DataSet
            Dim sSQL As New System.Text.StringBuilder

            sSQL.Append("SELECT TitemCode FROM LotTrans with(nolock) WHERE tDocNo = @docNo")
            ' tDocType is trimmed in SQL so that padded stored values still match, while docNo is
            ' trimmed on the client before binding.
            sSQL.Append(" AND Trim(tDocType) = @docType")
            ' Grouping leaves one row per item code, so each code appears once in both outputs.
            sSQL.Append(" Group by TitemCode ")

            With sqlAt
                .SelectCommand = New SqlClient.SqlCommand
                .SelectCommand.Connection = dbSet.DBConnection
                .SelectCommand.CommandText = sSQL.ToString
                .SelectCommand.Parameters.AddWithValue("@docNo", docNo.Trim)
                .SelectCommand.Parameters.AddWithValue("@docType", docType)
                .Fill(dsLot, "LotTrans")
                .Dispose()
            End With

            For idx As Integer = 0 To dsLot.Tables(0).Rows.Count - 1
                result.arrItemCode.Add(SafeSqlLiteral(dsLot.Tables(0).Rows(idx)(0).ToString.Trim))

                ' A separator goes before every term but the first, so codes X and Y give " (ICODE
                ' = 'X') or  (ICODE = 'Y')".
                If strWhere.ToString = String.Empty Then
                Else
                    strWhere.Append(" or ")
                End If

                strWhere.Append(" (ICODE = '" & SafeSqlLiteral(dsLot.Tables(0).Rows(idx)(0).ToString.Trim) & "')")

            Next

            result.strWhereClause = strWhere.ToString
            result.bStatus = True

            Return result

        Catch ex As Exception
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return result
        End Try
    End Function

End Class
