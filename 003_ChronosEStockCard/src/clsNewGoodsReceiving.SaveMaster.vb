' Saves a goods receiving note's header row to tblTrnTransactionHd. A header still marked as a new
' document first gets a transaction number from a named sequence, with an optional prefix and date
' suffix added. A revision number of -1 is likewise replaced from its own sequence. The method
' then counts status-5 rows with that number and company, and inserts a new row or updates the
' existing one.
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class clsNewGoodsReceiving

#Region "DECLARATION OF MASTER"

    ' the note header is the class's m_masterRow (MasterRow)

#End Region

#Region "SaveMaster"
    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean

        Dim ReturnValue As Boolean = True
        Dim objResult As Object
        Dim sqlCmd As New SqlCommand
        Dim Builder As New StringBuilder
        Dim intRow As Integer

        Try
            ' Only a header still holding the new-document marker is numbered; an existing number
            ' is kept unchanged.
            If m_masterRow.strTxnNo.Trim = gcNEW_DOC Then
                'Get new TxnNo
                m_masterRow.strTxnNo = Common.GetSeqByName(dbset.DBConnection, gcTRN_RECEIVE, m_masterRow.intCompanyID, Nothing)

                'Calculate Running Date
                Dim sRunDate As String = String.Empty
                ' The date part is filled only when the running-date setting equals the dd-mm-yyyy
                ' option; otherwise it stays empty.
                If gcRUNNING_DATE_ON.Equals(gcRUNNING_DATE_DD_MM_YYYY) Then
                    sRunDate = Today.ToString(gcRUNNING_DATE_DD_MM_YYYY_FORMAT)
                End If

                'Set Running Number with Prefix Date
                Dim sTxnNo As String = String.Empty
                If gcRUNNING_NO_PREFIX_XXX.Trim <> String.Empty Then
                    sTxnNo = gcRUNNING_NO_PREFIX_XXX & "-"
                End If
                sTxnNo = sTxnNo & m_masterRow.strTxnNo

                ' A non-blank setting that is not the dd-mm-yyyy option still appends "-" with an
                ' empty date. For example, prefix "GR" and sequence "0001" with the date on give
                ' "GR-0001-" followed by today's formatted date.
                If gcRUNNING_DATE_ON.Trim <> String.Empty Then
                    sTxnNo = sTxnNo & "-" & sRunDate
                End If
                m_masterRow.strTxnNo = sTxnNo

            End If

            ' -1 means no revision number has been assigned yet; Integer.Parse throws if the
            ' sequence returns non-numeric text.
            If m_masterRow.intRevTxnNo = -1 Then
                m_masterRow.intRevTxnNo = Integer.Parse(Common.GetSeqByName(dbset.DBConnection, gcTRN_RECEIVE_REV, m_masterRow.intCompanyID, Nothing))
            End If


            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = "SELECT COUNT(strTxnNo)" & _
                                 " FROM tblTrnTransactionHd" & _
                                 " WHERE strTxnNo='" & gcEmuSec(m_masterRow.strTxnNo) & "'" & _
                                 " AND intCompanyID=" & m_masterRow.intCompanyID & _
                                 " AND intStatus=5"

            objResult = sqlCmd.ExecuteScalar

            ' A count of zero leads to an insert; otherwise the matching row's revision number and
            ' timestamp are updated.
            If CInt(objResult) = 0 Then
                Builder.Append("INSERT INTO tblTrnTransactionHd(strTxnNo, intCompanyID, intRevTxnNo, intStatus, strFilePath, dtmUpdatedOn) VALUES(")
                Builder.Append("'" & gcEmuSec(m_masterRow.strTxnNo) & "'")
                Builder.Append(", " & m_masterRow.intCompanyID & "")
                Builder.Append(", " & m_masterRow.intRevTxnNo & ", 5, '', getdate())")
            Else
                Builder.Append("UPDATE tblTrnTransactionHd SET intRevTxnNo=" & m_masterRow.intRevTxnNo & ", dtmUpdatedOn=getdate() ")
                Builder.Append("WHERE strTxnNo='" & gcEmuSec(m_masterRow.strTxnNo) & "' AND intCompanyID=" & m_masterRow.intCompanyID & " AND intStatus=5")
            End If

            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = Builder.ToString
            intRow = sqlCmd.ExecuteNonQuery
            ' Any row count other than -1, including 0, is reported as success.
            If intRow = -1 Then
                Return False
            Else
                Return True
            End If

        Catch ex As SqlException
            ' Only SQL errors are turned into False; other exceptions reach the caller.
            Return False
        End Try


    End Function

#End Region

End Class
