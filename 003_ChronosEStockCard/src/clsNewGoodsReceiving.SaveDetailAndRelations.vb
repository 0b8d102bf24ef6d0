' Saves a goods receiving note to SQL Server inside one explicit transaction, and removes
' attachment records. Save opens the shared connection and issues BEGIN TRANSACTION. It then runs
' the master, revision, revision detail, attachment and purchase relation steps in that order. It
' rolls back and closes on the first step that returns False or throws, and commits only after all
' five succeed. SaveRevRelDetail and SavePurchaseRelations run their commands on the connection of
' the setting Save passes in, and m_masterRow supplies company, transaction number and revision.
' RemoveTxnAttachment runs on its own, outside Save.
Imports System.Data.SqlClient
Imports Chronos.DBQuery


Partial Public Class clsNewGoodsReceiving

    ' the class's one connection, note header (m_masterRow) and conversion (clsNewGoodsReceiving.vb)
    Private ReadOnly Property myDBSetting As DBsetting
        Get
            ' Every database step in this file either uses this setting directly or is handed it
            ' by Save.
            Return m_setting
        End Get
    End Property
    ''' <summary>
    ''' Source document link state: SavePurchaseRelations reads its From fields, then writes its To
    ''' fields and AlreadyConvert back after inserting.
    ''' </summary>
    Private ReadOnly Property m_FromConvertToInfo As PurchaseModuleConvertToInfo
        Get
            Return m_convertToInfo
        End Get
    End Property
    ''' <summary>
    ''' The For Each in SaveRevRelDetail reads every item of this untyped list as a
    ''' GoodsReceivingRevRelDetailTable.
    ''' </summary>
    Private ReadOnly Property m_GoodsRevRelDetail As ArrayList
        Get
            Return m_DetailRevArray
        End Get
    End Property

    ''' <summary>
    ''' Records the link from the source document (FromTxnNo, FromRevNo, FromType) to this note (its
    ''' TxnNo and revision). The result starts as True, so when the guard below fails nothing is
    ''' written and Save still goes on to COMMIT. A SqlException shows its message and returns
    ''' False, which makes Save roll back.
    ''' </summary>
    Public Function SavePurchaseRelations(ByVal dbset As DBsetting) As Boolean
        SavePurchaseRelations = True

        Try
            Dim SqlCmd As New SqlCommand

            ' Inserts the link only once per conversion. It is skipped when the link was already
            ' saved, when there is no source revision (-1), or when the source number is still
            ' "New". Example: AlreadyConvert False, FromRevNo 3 and FromTxnNo "GR0001" run the
            ' insert; saving the same object again skips it because AlreadyConvert is then True.
            If Me.m_FromConvertToInfo.AlreadyConvert = False AndAlso Me.m_FromConvertToInfo.FromRevNo <> -1 _
            AndAlso Me.m_FromConvertToInfo.FromTxnNo <> "New" Then

                SqlCmd.CommandText = DBQuery.SavePurchaseRelation

                ' The caller's connection is used, so the insert runs on the connection where Save
                ' began its transaction.
                SqlCmd.Connection = dbset.DBConnection

                SqlCmd.Parameters.Clear()

                SqlCmd.Parameters.Add(PurchaseModuleConvertToInfoColumns.StrPONO, SqlDbType.NVarChar).Value = m_FromConvertToInfo.StrPONO
                SqlCmd.Parameters.Add(PurchaseModuleConvertToInfoColumns.FromTxnNo, SqlDbType.NVarChar).Value = m_FromConvertToInfo.FromTxnNo
                SqlCmd.Parameters.Add(PurchaseModuleConvertToInfoColumns.FromRevNo, SqlDbType.Int).Value = m_FromConvertToInfo.FromRevNo
                SqlCmd.Parameters.Add(PurchaseModuleConvertToInfoColumns.FromType, SqlDbType.NVarChar).Value = m_FromConvertToInfo.FromType

                ' Save calls this after the master and revision steps, so these header values are
                ' read after those steps have run.
                SqlCmd.Parameters.Add(PurchaseModuleConvertToInfoColumns.ToTxnNo, SqlDbType.NVarChar).Value = Me.m_masterRow.strTxnNo
                SqlCmd.Parameters.Add(PurchaseModuleConvertToInfoColumns.ToRevNo, SqlDbType.Int).Value = Me.m_masterRow.intRevTxnNo
                SqlCmd.Parameters.Add(PurchaseModuleConvertToInfoColumns.ToType, SqlDbType.NVarChar).Value = m_FromConvertToInfo.ToType
                ' The Status column is filled with the logged-in user's ID from the session.
                SqlCmd.Parameters.Add(PurchaseModuleConvertToInfoColumns.Status, SqlDbType.NVarChar).Value = GlobalModule.Session.UserTable.UserID
                SqlCmd.Parameters.Add(PurchaseModuleConvertToInfoColumns.CompanyID, SqlDbType.Int).Value = Me.m_masterRow.intCompanyID

                Dim rowaffected As Integer = SqlCmd.ExecuteNonQuery
                If rowaffected = -1 Then

                    SavePurchaseRelations = False
                End If

                ' Marking the link as converted makes later calls on this object skip the insert,
                ' and the To fields now point at this note's number and revision.
                m_FromConvertToInfo.AlreadyConvert = True
                m_FromConvertToInfo.ToType = FromConvertToInfo.ToType
                m_FromConvertToInfo.ToTxnNo = Me.m_masterRow.strTxnNo
                m_FromConvertToInfo.ToRevNo = Me.m_masterRow.intRevTxnNo

                SavePurchaseRelations = True
            End If

        Catch ex As SqlClient.SqlException

            ' The error is shown to the user here; Save sees only the False and rolls back.
            SavePurchaseRelations = False
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Deletes the Miscfile row whose intID matches the attachment. It opens and closes its own
    ''' connection, so the delete does not depend on any Save. Returns True unless ExecuteNonQuery
    ''' reports -1 or a SqlException occurs, in which case the message is shown and False is
    ''' returned.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        RemoveTxnAttachment = True

        Try
            Dim SqlCmd As New SqlCommand
            SqlCmd.CommandText = "DELETE FROM Miscfile WHERE intID = " & _AttachInfo.intAttachID & ""

            myDBSetting.OpenDB()
            SqlCmd.Connection = myDBSetting.DBConnection
            Dim rowaffected As Integer = SqlCmd.ExecuteNonQuery
            If rowaffected = -1 Then

                Return False
            End If

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            Return False
        Finally
            ' Closing in Finally releases the connection on success, on the -1 return and on a
            ' caught SqlException alike; other exceptions still close it before propagating.
            myDBSetting.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' Rewrites this revision's detail rows. It deletes the GoodsReceivingRevRelDetail rows whose
    ''' IDXID equals the header's revision, then inserts one row per item in m_GoodsRevRelDetail.
    ''' One command and one parameter set are reused for every insert; only the values change. A
    ''' SqlException is caught without a message and gives False, while other exceptions reach
    ''' Save's handler.
    ''' </summary>
    Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean
        SaveRevRelDetail = True
        Try
            Dim sbString As New Text.StringBuilder
            Dim SqlCmd As New SqlClient.SqlCommand

            ' A revision of -1 or an empty detail list returns False, and Save then rolls back the
            ' whole note; for example, a note with zero lines cannot be saved.
            If Me.m_masterRow.intRevTxnNo = -1 Or Me.m_GoodsRevRelDetail.Count = 0 Then

                Return False
            ElseIf Me.m_GoodsRevRelDetail.Count = 0 Then

                Return False
            Else
                SqlCmd.Connection = dbset.DBConnection
                ' Deleting first means a re-save replaces the detail rows instead of adding to
                ' them. Because it runs inside Save's transaction, a failed insert below also
                ' restores the deleted rows when Save rolls back.
                SqlCmd.CommandText = "DELETE FROM GoodsReceivingRevRelDetail WHERE IDXID = " & Me.m_masterRow.intRevTxnNo & ""

                SqlCmd.ExecuteNonQuery()


                ' Parameters are declared once with their types and filled per row in the loop;
                ' POMasterID starts as DBNull.
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Idx, SqlDbType.Int)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.RevNo, SqlDbType.Int)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.PoNo, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.ItemCode, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.POMasterID, SqlDbType.Int).Value = DBNull.Value
                SqlCmd.Parameters.Add(PurchaseDetailColumn.ItemDesc, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.SuppItemCode, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.FurtherDesc, SqlDbType.NText)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.ItemType, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Qty, SqlDbType.Float)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.PurchaseQty, SqlDbType.Float)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.UOM, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.PurchaseUOM, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.ExpiredDate, SqlDbType.DateTime)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.SerialNo, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.StoreCode, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Col8, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Col9, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Col10, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Col11, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Col16, SqlDbType.DateTime)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Col17, SqlDbType.DateTime)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.bCol18, SqlDbType.Bit)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.bCol19, SqlDbType.Bit)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.BatchNo, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.LotNo, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Packing, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.ProdStage, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.WoNo, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.ReceivedDate, SqlDbType.DateTime)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Col14, SqlDbType.DateTime)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.CompanyID, SqlDbType.Int)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.MoreDesc, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Col12, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Col13, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Col15, SqlDbType.NVarChar)
                SqlCmd.Parameters.Add(PurchaseDetailColumn.Col7, SqlDbType.Float)

                For Each row As GoodsReceivingRevRelDetailTable In Me.m_GoodsRevRelDetail


                    ' The purchase order master ID is looked up only for rows with a PO number,
                    ' matched on the escaped number and the row's own company. Otherwise, or when
                    ' the lookup yields DBNull, the parameter is set to DBNull so a previous row's
                    ' ID does not carry over. The lookup goes through myDBSetting, the same
                    ' setting Save passes in as dbset.
                    If Not row.strPONO.Trim = String.Empty Then

                        Dim pomasterID As Object = Me.ExecuteScalar(myDBSetting, DBQuery.SelectPurchaseMasterID1 & GlobalModule.Session.EscapeQuote(row.strPONO) _
                                    & "' AND BasCompanyIDX = " & row.intCompanyID & "")

                        If Not Convert.IsDBNull(pomasterID) Then
                            SqlCmd.Parameters(PurchaseDetailColumn.POMasterID).Value = CInt(pomasterID)
                        Else
                            SqlCmd.Parameters(PurchaseDetailColumn.POMasterID).Value = DBNull.Value

                        End If

                    Else
                        SqlCmd.Parameters(PurchaseDetailColumn.POMasterID).Value = DBNull.Value
                    End If


                    ' Rows without a location code use the first insert statement and rows with
                    ' one use the second; both get the same parameter set.
                    If row.strLctCode.Trim = String.Empty Then

                        SqlCmd.CommandText = DBQuery.InsertGoodsReceivingRevRelDetail

                    Else

                        SqlCmd.CommandText = DBQuery.InsertGoodsReceivingRevRelDetail2

                    End If


                    SqlCmd.Parameters(PurchaseDetailColumn.Idx).Value = row.intIDX
                    SqlCmd.Parameters(PurchaseDetailColumn.RevNo).Value = Me.m_masterRow.intRevTxnNo

                    ' Rows with a serial number are stored with an empty item code; only rows
                    ' without one keep row.strItemCode.
                    If row.strSerialNo.Trim = String.Empty Then

                        SqlCmd.Parameters(PurchaseDetailColumn.ItemCode).Value = row.strItemCode
                    Else
                        SqlCmd.Parameters(PurchaseDetailColumn.ItemCode).Value = String.Empty
                    End If

                    SqlCmd.Parameters(PurchaseDetailColumn.ItemType).Value = row.ItemType
                    SqlCmd.Parameters(PurchaseDetailColumn.Qty).Value = row.dblReceivedQty
                    SqlCmd.Parameters(PurchaseDetailColumn.PurchaseQty).Value = row.dblPurchaseQty
                    SqlCmd.Parameters(PurchaseDetailColumn.UOM).Value = row.ReceivedUOM
                    SqlCmd.Parameters(PurchaseDetailColumn.PurchaseUOM).Value = row.PurchaseUOM
                    SqlCmd.Parameters(PurchaseDetailColumn.PoNo).Value = row.strPONO
                    SqlCmd.Parameters(PurchaseDetailColumn.ItemDesc).Value = row.strItemDesc
                    SqlCmd.Parameters(PurchaseDetailColumn.SuppItemCode).Value = row.strSuppItemCode
                    SqlCmd.Parameters(PurchaseDetailColumn.SerialNo).Value = row.strSerialNo
                    SqlCmd.Parameters(PurchaseDetailColumn.StoreCode).Value = row.strLctCode
                    SqlCmd.Parameters(PurchaseDetailColumn.Col7).Value = row.dbTotalStoreQty
                    SqlCmd.Parameters(PurchaseDetailColumn.Col8).Value = row.strStoreItemCode
                    SqlCmd.Parameters(PurchaseDetailColumn.Col9).Value = row.strStoreItemUOM
                    SqlCmd.Parameters(PurchaseDetailColumn.Col10).Value = row.strReserveCol1
                    SqlCmd.Parameters(PurchaseDetailColumn.Col11).Value = row.strReserveCol2
                    SqlCmd.Parameters(PurchaseDetailColumn.Col12).Value = row.strReserveCol3
                    SqlCmd.Parameters(PurchaseDetailColumn.Col13).Value = row.strReserveCol4
                    SqlCmd.Parameters(PurchaseDetailColumn.Col14).Value = row.strReserveCol5
                    SqlCmd.Parameters(PurchaseDetailColumn.Col15).Value = row.strReserveCol6

                    ' A date equal to Nothing is the default DateTime and is sent as DBNull, so
                    ' the column stays empty instead of holding that minimum date. The other date
                    ' fields below follow the same rule.
                    If row.dtReserveCol7 = Nothing Then

                        SqlCmd.Parameters(PurchaseDetailColumn.Col16).Value = DBNull.Value

                    Else
                        SqlCmd.Parameters(PurchaseDetailColumn.Col16).Value = row.dtReserveCol7
                    End If

                    If row.dtReserveCol8 = Nothing Then

                        SqlCmd.Parameters(PurchaseDetailColumn.Col17).Value = DBNull.Value

                    Else
                        SqlCmd.Parameters(PurchaseDetailColumn.Col17).Value = row.dtReserveCol8
                    End If

                    ' The two flags are sent as 1 or 0 for the Bit parameters.
                    If row.bReserveCol9 = True Then

                        SqlCmd.Parameters(PurchaseDetailColumn.bCol18).Value = 1
                    Else
                        SqlCmd.Parameters(PurchaseDetailColumn.bCol18).Value = 0
                    End If
                    If row.bReserveCol10 = True Then

                        SqlCmd.Parameters(PurchaseDetailColumn.bCol19).Value = 1
                    Else
                        SqlCmd.Parameters(PurchaseDetailColumn.bCol19).Value = 0
                    End If
                    SqlCmd.Parameters(PurchaseDetailColumn.BatchNo).Value = row.BatchNo
                    SqlCmd.Parameters(PurchaseDetailColumn.LotNo).Value = row.LotNo
                    SqlCmd.Parameters(PurchaseDetailColumn.Packing).Value = row.Packing
                    SqlCmd.Parameters(PurchaseDetailColumn.ProdStage).Value = row.ProdStage
                    SqlCmd.Parameters(PurchaseDetailColumn.WoNo).Value = row.WoNo
                    SqlCmd.Parameters(PurchaseDetailColumn.MoreDesc).Value = row.MoreDesc
                    ' The company comes from the header here, while the PO lookup above uses
                    ' row.intCompanyID.
                    SqlCmd.Parameters(PurchaseDetailColumn.CompanyID).Value = Me.m_masterRow.intCompanyID
                    If row.ReceivedDate = Nothing Then

                        SqlCmd.Parameters(PurchaseDetailColumn.ReceivedDate).Value = DBNull.Value

                    Else
                        SqlCmd.Parameters(PurchaseDetailColumn.ReceivedDate).Value = row.ReceivedDate
                    End If

                    If row.ExpiryDate = Nothing Then

                        SqlCmd.Parameters(PurchaseDetailColumn.ExpiredDate).Value = DBNull.Value

                    Else
                        SqlCmd.Parameters(PurchaseDetailColumn.ExpiredDate).Value = row.ExpiryDate
                    End If

                    If row.ProduceDate = Nothing Then

                        SqlCmd.Parameters(PurchaseDetailColumn.Col14).Value = DBNull.Value

                    Else
                        SqlCmd.Parameters(PurchaseDetailColumn.Col14).Value = row.ProduceDate
                    End If

                    Dim rowaffected As Integer = SqlCmd.ExecuteNonQuery
                    ' A -1 result stops the loop at that row and returns False, so Save rolls back
                    ' the delete and any rows already inserted.
                    If rowaffected = -1 Then

                        SaveRevRelDetail = False
                        Return False
                    End If

                Next

            End If


        Catch ex As SqlClient.SqlException
            SaveRevRelDetail = False
        End Try
    End Function
    ''' <summary>
    ''' Saves the whole note in one transaction on the class's connection and returns True only
    ''' after COMMIT. A header with company ID 0 is rejected before any connection is opened.
    ''' </summary>
    Public Function Save() As Boolean
        Dim SqlCmd As SqlCommand
        Save = True
        Dim sbstring As New Text.StringBuilder

        If Me.m_masterRow.intCompanyID = 0 Then

            Return False
        End If

        SqlCmd = New SqlCommand
        Try
            myDBSetting.OpenDB()
            SqlCmd.Connection = myDBSetting.DBConnection

            ' This option is sent on the same connection before the transaction starts, so it
            ' holds for every command the steps below run there.
            SqlCmd.CommandText = "SET NUMERIC_ROUNDABORT OFF"
            SqlCmd.ExecuteNonQuery()
            ' the transaction the COMMIT and ROLLBACK below end
            SqlCmd.CommandText = "BEGIN TRANSACTION"
            SqlCmd.ExecuteNonQuery()

            ' Each step is checked in order. The first False rolls back everything done so far,
            ' closes the connection and returns False, so later steps do not run. For example, if
            ' SaveRevRelDetail fails, whatever the first two steps wrote is undone along with the
            ' deleted detail rows.
            If Me.SaveMaster(myDBSetting) = False Then
                SqlCmd.CommandText = "ROLLBACK TRANSACTION"
                SqlCmd.ExecuteNonQuery()
                myDBSetting.CloseDB()
                Return False
            End If

            If Me.SaveMasterRev(myDBSetting) = False Then
                SqlCmd.CommandText = "ROLLBACK TRANSACTION"
                SqlCmd.ExecuteNonQuery()
                myDBSetting.CloseDB()
                Return False


            End If
            If Me.SaveRevRelDetail(myDBSetting) = False Then

                SqlCmd.CommandText = "ROLLBACK TRANSACTION"
                SqlCmd.ExecuteNonQuery()
                myDBSetting.CloseDB()
                Return False
            End If

            If Me.SaveAttachment(myDBSetting) = False Then
                SqlCmd.CommandText = "ROLLBACK TRANSACTION"
                SqlCmd.ExecuteNonQuery()
                myDBSetting.CloseDB()
                Return False
            End If

            ' The relation insert is the last step, so AlreadyConvert is set just before COMMIT.
            If Me.SavePurchaseRelations(myDBSetting) = False Then
                SqlCmd.CommandText = "ROLLBACK TRANSACTION"
                SqlCmd.ExecuteNonQuery()
                myDBSetting.CloseDB()
                Return False
            End If
            SqlCmd.CommandText = "COMMIT TRANSACTION"
            SqlCmd.ExecuteNonQuery()

            myDBSetting.CloseDB()
            Return True
        Catch ex As Exception
            Save = False
            MsgBox(ex.Message)
            SqlCmd.CommandText = "ROLLBACK TRANSACTION"
            SqlCmd.ExecuteNonQuery()
        Finally
            myDBSetting.CloseDB()
        End Try
    End Function


End Class
