' Persists a sales order and its related records, and voids transactions, through SQL Server
' commands on m_DBSetting's connection. Save opens the connection and runs a leading statement. It
' then calls SaveMaster, SaveMasterRev, SaveRevRelDetail, SaveAttachment and SaveSalesRelations in
' that order on the one connection. It stops at the first step that returns False and runs a
' statement specific to that step, or runs a closing statement once all five succeed. The helpers
' share class state: m_MasterRow's revision number, transaction number and company ID, the
' revision history lists, the attachment table and m_convertToInfo. The revision number is written
' back into attachment rows and into the conversion info. RemoveTxnAttachment,
' SaveSalesItemRelations and VoidTxn stand apart from Save and open m_DBSetting themselves.
Imports Chronos.Utils
Imports System.Data.SqlClient
Imports System.Text
Imports eStockCardCustomReport1
Imports Microsoft.SqlServer.Management.Smo

Partial Public Class clsNewSalesOrder

#Region "Save"
    ''' <summary>
    ''' Writes attachment rows under the current revision, on the caller's already open connection,
    ''' and returns False at the first statement that reports -1 or on a SqlException.
    ''' </summary>
    Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean
        Dim iFlag As Boolean = True
        Try
            ' A missing or empty attachment table counts as success, so an order without
            ' attachments never blocks Save.
            If m_AttachmentTable Is Nothing Then
                Return True
            ElseIf m_AttachmentTable.Rows.Count = 0 Then
                Return True
            End If

            Dim cmd As New SqlCommand
            Dim dr As DataRow
            Dim effectcount As Integer
            For Each dr In m_AttachmentTable.Rows
                ' Deleted rows are skipped because reading columns of a deleted DataRow throws.
                ' Among the rest, only rows whose checked column equals the decoded marker value
                ' are written; the others are left untouched.
                If dr.RowState <> DataRowState.Deleted Then
                    If dr(StringDecoder.Decode(2599772)).ToString.Equals(StringDecoder.Decode(2599796)) Then
                        cmd.Connection = dbset.DBConnection
                        cmd.CommandText = StringDecoder.Decode(2599804)
                        ' The one command is reused for every row. Clearing first stops the second
                        ' row from adding the same parameter names again.
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(StringDecoder.Decode(2600140), SqlDbType.BigInt).Value = CLng(dr(StringDecoder.Decode(2600164)).ToString)
                        cmd.Parameters.Add(StringDecoder.Decode(2600186), SqlDbType.Int).Value = MasterRow.intRevTxnNo
                        cmd.Parameters.Add(StringDecoder.Decode(2600212), SqlDbType.NVarChar).Value = MainModule.MainForm.CurrentUser.UserID
                        cmd.Parameters.Add(StringDecoder.Decode(2600232), SqlDbType.NVarChar).Value = dr(StringDecoder.Decode(2600254)).ToString
                        cmd.Parameters.Add(StringDecoder.Decode(2600274), SqlDbType.NVarChar).Value = dr(StringDecoder.Decode(2600286)).ToString
                        effectcount = cmd.ExecuteNonQuery()
                        ' Only -1 counts as failure, so a count of 0 still passes. Rows written
                        ' before a failing row stay written.
                        If effectcount = -1 Then
                            iFlag = False
                            Return iFlag
                        End If
                        ' After a successful write, the row is stamped with the revision number
                        ' (for example revision 4 goes into that column), so the in-memory table
                        ' matches what was saved.
                        dr(StringDecoder.Decode(2600296)) = MasterRow.intRevTxnNo
                    End If
                End If
            Next
        Catch ex As SqlException
            ' The failure is reported only through the return value; no message is shown here,
            ' unlike SaveSalesRelations.
            iFlag = False
        End Try
        Return iFlag

    End Function

    ''' <summary>
    ''' Records the link between a source document and this order once. It returns True without
    ''' doing anything when the link is already recorded, when FromRevNo is -1, or when FromTxnNo
    ''' equals the decoded sentinel, so orders not created by conversion pass straight through.
    ''' </summary>
    Public Function SaveSalesRelations(ByVal dbset As DBsetting) As Boolean
        Dim iFlag As Boolean = True
        Try

            Dim cmd As New SqlCommand

            If Not m_convertToInfo.AlreadyConvert Then
                If m_convertToInfo.FromRevNo <> -1 AndAlso m_convertToInfo.FromTxnNo <> StringDecoder.Decode(2600320) Then
                    cmd.CommandText = StringDecoder.Decode(2600328)

                    cmd.Connection = dbset.DBConnection
                    cmd.Parameters.Clear()
                    ' The order's transaction number is bound to two separate parameters, here and
                    ' again below, alongside the source's number, revision and type.
                    cmd.Parameters.Add(StringDecoder.Decode(2600898), SqlDbType.NVarChar).Value = m_MasterRow.strTxnNo
                    cmd.Parameters.Add(StringDecoder.Decode(2600912), SqlDbType.NVarChar).Value = m_convertToInfo.FromTxnNo
                    cmd.Parameters.Add(StringDecoder.Decode(2600936), SqlDbType.Int).Value = m_convertToInfo.FromRevNo
                    cmd.Parameters.Add(StringDecoder.Decode(2600970), SqlDbType.NVarChar).Value = m_convertToInfo.FromType
                    cmd.Parameters.Add(StringDecoder.Decode(2600992), SqlDbType.NVarChar).Value = m_MasterRow.strTxnNo
                    cmd.Parameters.Add(StringDecoder.Decode(2601012), SqlDbType.Int).Value = m_MasterRow.intRevTxnNo
                    cmd.Parameters.Add(StringDecoder.Decode(2601042), SqlDbType.NVarChar).Value = m_convertToInfo.ToType
                    cmd.Parameters.Add(StringDecoder.Decode(2601060), SqlDbType.NVarChar).Value = MainModule.MainForm.CurrentUser.UserID
                    cmd.Parameters.Add(StringDecoder.Decode(2601086), SqlDbType.Int).Value = m_MasterRow.intCompanyID
                    Dim effectcount As Integer
                    effectcount = cmd.ExecuteNonQuery

                    ' A result of -1 returns False and leaves AlreadyConvert unset, so a later
                    ' Save would try the statement again.
                    If effectcount = -1 Then
                        iFlag = False
                        Return iFlag
                    End If

                    ' Setting AlreadyConvert makes any later Save skip this statement, so calling
                    ' Save twice doesn't record the link twice. The To fields and StrSONO are
                    ' filled from the master row that was just saved.
                    m_convertToInfo.AlreadyConvert = True
                    m_convertToInfo.ToType = Me.FromConvertToInfo.ToType
                    m_convertToInfo.ToTxnNo = m_MasterRow.strTxnNo
                    m_convertToInfo.ToRevNo = m_MasterRow.intRevTxnNo
                    m_convertToInfo.StrSONO = m_MasterRow.strTxnNo
                    Return True

                End If

            End If
        Catch ex As SqlException
            iFlag = False
            ' Unlike the other Save steps, a SqlException here is shown to the user before False
            ' is returned.
            MsgBox(ex.Message)
        End Try
        Return iFlag
    End Function

    ''' <summary>
    ''' Runs one statement for a single attachment, with the integer intAttachID concatenated into
    ''' the text. The connection is opened here and closed in Finally whatever the outcome; -1 or a
    ''' SqlException (after a message box) gives False.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim iFlag As Boolean = True
        Dim cmd As New SqlCommand
        Try
            cmd.CommandText = StringDecoder.Decode(2601110) & CStr(_AttachInfo.intAttachID) & StringDecoder.Decode(2601202)
            m_DBSetting.OpenDB()
            cmd.Connection = m_DBSetting.DBConnection
            Dim iReturn As Integer
            iReturn = cmd.ExecuteNonQuery


            If iReturn = -1 Then
                iFlag = False
            End If

        Catch ex As SqlException
            MsgBox(ex.Message)
            iFlag = False
        Finally
            cmd.Dispose()
            m_DBSetting.CloseDB()
        End Try

        Return iFlag
    End Function

    ''' <summary>
    ''' Inserts or updates a last-price record keyed by item, customer, UOM and company. It works on
    ''' m_DBSetting, opens it only when closed and leaves it open afterward.
    ''' </summary>
    Public Function SaveSalesItemRelations(ByRef dbset As DBsetting, ByVal Itemcode As String, ByVal CustCode As String, ByVal ItemUOM As String, ByVal LastPrice As Double, ByVal CompanyID As Integer) As Boolean
        Dim iFlag As Boolean = True
        Try

            Dim cmdSelect As New SqlCommand
            If m_DBSetting.DBConnection.State = ConnectionState.Closed Then
                m_DBSetting.OpenDB()
            End If

            cmdSelect.Connection = m_DBSetting.DBConnection
            cmdSelect.CommandText = StringDecoder.Decode(2601208)
            cmdSelect.Parameters.Add(StringDecoder.Decode(2601934), SqlDbType.NVarChar).Value = Itemcode
            cmdSelect.Parameters.Add(StringDecoder.Decode(2601958), SqlDbType.NVarChar).Value = CustCode
            cmdSelect.Parameters.Add(StringDecoder.Decode(2601982), SqlDbType.NVarChar).Value = ItemUOM
            cmdSelect.Parameters.Add(StringDecoder.Decode(2601994), SqlDbType.Int).Value = CompanyID

            Dim isInsert As Boolean = False

            ' The scalar query is executed up to three times. DBNull, or an Integer equal to 0,
            ' chooses insert; any other Integer, for example 3, chooses update. A result of
            ' Nothing, or a value of another type, also falls through to update.
            If Not Convert.IsDBNull(cmdSelect.ExecuteScalar) Then
                If TypeOf (cmdSelect.ExecuteScalar) Is Integer Then
                    If CInt(cmdSelect.ExecuteScalar) = 0 Then
                        isInsert = True
                    End If
                End If
            Else
                isInsert = True
            End If

            If isInsert Then
                cmdSelect.CommandText = String.Empty
                ' The four lookup parameters stay bound and the price parameter is added to them,
                ' so the insert and update statements reuse the same values.
                cmdSelect.CommandText = StringDecoder.Decode(2602020)
                cmdSelect.Parameters.Add(StringDecoder.Decode(2602914), SqlDbType.Float, 10).Value = LastPrice
                Dim effectcount As Integer
                effectcount = cmdSelect.ExecuteNonQuery()
                ' Stricter than the -1 checks elsewhere: any count of 0 or less is a failure here.
                If effectcount <= 0 Then
                    iFlag = False
                End If

            Else
                cmdSelect.CommandText = String.Empty
                cmdSelect.CommandText = StringDecoder.Decode(2602940)

                cmdSelect.Parameters.Add(StringDecoder.Decode(2603706), SqlDbType.Float, 10).Value = LastPrice
                Dim ieffectcount As Integer
                ieffectcount = cmdSelect.ExecuteNonQuery()
                If ieffectcount <= 0 Then
                    iFlag = False
                End If
            End If

        Catch ex As SqlException
            MsgBox(ex.Message)
            iFlag = False
        End Try

        Return iFlag
    End Function

    ''' <summary>
    ''' Writes one detail row per entry of alRevDetailTableHistory under the current revision. It
    ''' returns False when the revision number is -1 or the history list is empty, and Save treats
    ''' that as failure, so an order with no detail lines cannot be saved.
    ''' </summary>
    Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean
        Dim iFlag As Boolean = True
        Try

            Dim SystemLog As New StringBuilder
            Dim cmd As New SqlCommand
            Dim effectcount As Integer
            If m_MasterRow.intRevTxnNo = -1 Or Me.alRevDetailTableHistory.Count = 0 Then
                Return False
            End If

            Dim sotRelRow As SalesOrderRevRelTable = Nothing

            If Me.alRevTableHistory.Count > 0 Then
                sotRelRow = Me.alRevTableHistory(0)
            End If

            If Me.alRevDetailTableHistory.Count = 0 Then
                Return False
            End If

            cmd.Connection = dbset.DBConnection
            ' A statement that embeds the revision number runs once before the loop, and its
            ' result isn't checked.
            cmd.CommandText = StringDecoder.Decode(2603732) & CStr(m_MasterRow.intRevTxnNo) & StringDecoder.Decode(2603848)
            cmd.ExecuteNonQuery()

            ' The 21 parameters are created once with types only, and their values are replaced
            ' for each row. The names used in the loop must match these exactly, or the indexer
            ' throws.
            cmd.Parameters.Add(StringDecoder.Decode(2603854), SqlDbType.Int)
            cmd.Parameters.Add(StringDecoder.Decode(2603880), SqlDbType.NVarChar)
            cmd.Parameters.Add(StringDecoder.Decode(2603904), SqlDbType.NText)
            cmd.Parameters.Add(StringDecoder.Decode(2603926), SqlDbType.Float)
            cmd.Parameters.Add(StringDecoder.Decode(2603956), SqlDbType.NVarChar)
            cmd.Parameters.Add(StringDecoder.Decode(2603968), SqlDbType.Decimal)
            cmd.Parameters.Add(StringDecoder.Decode(2603994), SqlDbType.Decimal)
            cmd.Parameters.Add(StringDecoder.Decode(2604016), SqlDbType.Decimal)
            cmd.Parameters.Add(StringDecoder.Decode(2604042), SqlDbType.NVarChar)
            cmd.Parameters.Add(StringDecoder.Decode(2604066), SqlDbType.NVarChar)
            cmd.Parameters.Add(StringDecoder.Decode(2604086), SqlDbType.Decimal)
            cmd.Parameters.Add(StringDecoder.Decode(2604102), SqlDbType.Decimal)
            cmd.Parameters.Add(StringDecoder.Decode(2604140), SqlDbType.Float)
            cmd.Parameters.Add(StringDecoder.Decode(2604170), SqlDbType.Float)
            cmd.Parameters.Add(StringDecoder.Decode(2604200), SqlDbType.NVarChar)
            cmd.Parameters.Add(StringDecoder.Decode(2604230), SqlDbType.NVarChar)
            cmd.Parameters.Add(StringDecoder.Decode(2604260), SqlDbType.NVarChar)
            cmd.Parameters.Add(StringDecoder.Decode(2604290), SqlDbType.Int)
            cmd.Parameters.Add(StringDecoder.Decode(2604316), SqlDbType.NVarChar)
            cmd.Parameters.Add(StringDecoder.Decode(2604342), SqlDbType.Decimal)
            cmd.Parameters.Add(StringDecoder.Decode(2604368), SqlDbType.Float)


            For Each salesRelDlRow As SalesOrderRevRelDetailTable In Me.alRevDetailTableHistory
                cmd.CommandText = StringDecoder.Decode(2604402)

                cmd.Parameters(StringDecoder.Decode(2606010)).Value = m_MasterRow.intRevTxnNo
                cmd.Parameters(StringDecoder.Decode(2606036)).Value = salesRelDlRow.strItemCode
                cmd.Parameters(StringDecoder.Decode(2606060)).Value = salesRelDlRow.dlbQty
                cmd.Parameters(StringDecoder.Decode(2606090)).Value = salesRelDlRow.strUOM
                cmd.Parameters(StringDecoder.Decode(2606102)).Value = salesRelDlRow.dblItemPrice
                cmd.Parameters(StringDecoder.Decode(2606128)).Value = salesRelDlRow.dblDiscount
                cmd.Parameters(StringDecoder.Decode(2606150)).Value = salesRelDlRow.dblLineTotal
                cmd.Parameters(StringDecoder.Decode(2606176)).Value = salesRelDlRow.dblCurrRatio
                cmd.Parameters(StringDecoder.Decode(2606192)).Value = salesRelDlRow.strFromCurr
                cmd.Parameters(StringDecoder.Decode(2606216)).Value = salesRelDlRow.strToCurr
                cmd.Parameters(StringDecoder.Decode(2606236)).Value = salesRelDlRow.dblLocalLineTotal
                cmd.Parameters(StringDecoder.Decode(2606274)).Value = salesRelDlRow.dblReserveCol1
                cmd.Parameters(StringDecoder.Decode(2606304)).Value = salesRelDlRow.dblReserveCol2
                cmd.Parameters(StringDecoder.Decode(2606334)).Value = salesRelDlRow.strReserveCol3
                cmd.Parameters(StringDecoder.Decode(2606364)).Value = salesRelDlRow.strReserveCol4
                cmd.Parameters(StringDecoder.Decode(2606394)).Value = salesRelDlRow.strReserveCol5
                cmd.Parameters(StringDecoder.Decode(2606424)).Value = salesRelDlRow.TaxScheme
                cmd.Parameters(StringDecoder.Decode(2606450)).Value = salesRelDlRow.TaxAmount
                ' dlbQty is bound a second time here, so two parameters carry the same quantity.
                cmd.Parameters(StringDecoder.Decode(2606476)).Value = salesRelDlRow.dlbQty
                cmd.Parameters(StringDecoder.Decode(2606510)).Value = salesRelDlRow.MoreDesc
                cmd.Parameters(StringDecoder.Decode(2606532)).Value = m_MasterRow.intCompanyID
                effectcount = cmd.ExecuteNonQuery

                ' The loop stops at the first -1, and rows already inserted stay as they are. Save
                ' then runs its failure statement for this step.
                If effectcount = -1 Then
                    iFlag = False
                    Return iFlag
                End If
            Next
        Catch ex As SqlException
            iFlag = False
        End Try
        Return iFlag
    End Function

    Public Function Save() As Boolean
        Dim iFlag As Boolean = True
        Dim SystemLog As New StringBuilder
        ' A company ID of 0 fails at once, before any connection is opened or any statement runs.
        If m_MasterRow.intCompanyID = 0 Then
            Return False
        End If

        Dim cmd As New SqlCommand

        Try
            m_DBSetting.OpenDB()
            cmd.Connection = m_DBSetting.DBConnection

            ' This leading statement runs before every step. Each failure branch below runs its
            ' own statement, closes the connection and returns False, so no later step runs after
            ' a failure.
            cmd.CommandText = StringDecoder.Decode(2606558)
            cmd.ExecuteNonQuery()

            If Not SaveMaster(m_DBSetting) Then
                cmd.CommandText = StringDecoder.Decode(2606620)
                cmd.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return False
            End If

            If Not SaveMasterRev(m_DBSetting) Then
                cmd.CommandText = StringDecoder.Decode(2606666)
                cmd.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return False
            End If



            ' This step fails when m_MasterRow.intRevTxnNo is -1. SaveAttachment and
            ' SaveSalesRelations use the same number, so all three run after the two master saves.
            If Not SaveRevRelDetail(m_DBSetting) Then
                cmd.CommandText = StringDecoder.Decode(2606712)
                cmd.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return False
            End If
            If Not SaveAttachment(m_DBSetting) Then
                cmd.CommandText = StringDecoder.Decode(2606758)
                cmd.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return False
            End If


            If Not SaveSalesRelations(m_DBSetting) Then
                cmd.CommandText = StringDecoder.Decode(2606804)
                cmd.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return False
            End If
            ' The closing statement runs only when all five steps have returned True.
            cmd.CommandText = StringDecoder.Decode(2606850)
            cmd.ExecuteNonQuery()
            m_DBSetting.CloseDB()
            Return True

        Catch ex As Exception
            ' Any exception gives False, and Finally closes the connection on every path,
            ' including the early returns that have already closed it.
            Return False
        Finally
            m_DBSetting.CloseDB()
        End Try

    End Function
#End Region


    ''' <summary>
    ''' Voids a transaction by running a command text built from fragments chosen by strType, with
    ''' the revision number concatenated in. Only one strType value is handled. For any other value
    ''' the text stays empty, ExecuteNonQuery throws InvalidOperationException, and the catch leaves
    ''' the result False.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        Dim flag As Boolean
        Dim cmd As SqlCommand = Nothing
        Dim SystemLog As StringBuilder = Nothing
        flag = False
        Try
            cmd = New SqlCommand
            SystemLog = New StringBuilder
            Select Case _voidInfo.strType
                Case StringDecoder.Decode(2606892)
                    SystemLog.Append(StringDecoder.Decode(2606900))
                    SystemLog.Append(StringDecoder.Decode(2606942))
                    SystemLog.Append(StringDecoder.Decode(2607158))
                    SystemLog.Append(StringDecoder.Decode(2607176) & CStr(_voidInfo.intRevTxnNo) & StringDecoder.Decode(2607206))
            End Select

            m_DBSetting.OpenDB()
            cmd.Connection = m_DBSetting.DBConnection
            cmd.CommandText = SystemLog.ToString
            Dim iReturn As Integer
            iReturn = cmd.ExecuteNonQuery

            ' When the void statement reports -1, an extra statement runs. Either way a final
            ' statement follows, and True is returned only after both get this far.
            If iReturn = -1 Then
                cmd.CommandText = StringDecoder.Decode(2607214)
                cmd.ExecuteNonQuery()
            End If

            cmd.CommandText = StringDecoder.Decode(2607260)
            cmd.ExecuteNonQuery()
            flag = True
        Catch ex As Exception
            ' On an exception the command is disposed and the builder dropped. The connection is
            ' closed in Finally on both paths.
            cmd.Dispose()
            SystemLog = Nothing
        Finally
            m_DBSetting.CloseDB()
        End Try
        Return flag
    End Function

End Class
