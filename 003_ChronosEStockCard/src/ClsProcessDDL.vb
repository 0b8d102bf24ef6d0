' Checks a SQL Server database schema against the running application's version at startup and, if
' the database is new or older, brings it up to date. RunDDL opens the shared gdbSetting
' connection once and reads the version stored in the card-type table. It then runs a long ordered
' series of existence checks followed by ALTER, CREATE and data statements, passing False so the
' helpers reuse that connection instead of opening and closing their own. Progress goes to
' listeners through the ProcessDDLStage event as Checking, Run and Completed. Each helper builds
' one SqlCommand, shows any SqlException in a message box instead of rethrowing, and returns a
' neutral value so the sequence carries on.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class ClsProcessDDL

    ''' <summary>
    ''' Event argument for ProcessDDLStage. RunDDL creates one instance and changes its State before
    ''' each raise, so a handler that keeps the object will see later stages rather than the one it
    ''' was raised with.
    ''' </summary>
    Public Class EventProcessDDL

        ''' <summary>
        ''' Stage being reported. RunDDL assigns it immediately before every RaiseEvent.
        ''' </summary>
        Public State As EnumerationProcessDDL

    End Class

    ''' <summary>
    ''' Checking is raised first, Run once an upgrade begins, and Completed after a successful
    ''' upgrade or a failed language script. When the versions match, or the database is newer than
    ''' the client, RunDDL returns without raising Completed, so listeners must not block waiting
    ''' for it.
    ''' </summary>
    Public Enum EnumerationProcessDDL
        Completed
        Run
        Checking
    End Enum

    ''' <summary>
    ''' Every raise in RunDDL passes Nothing as sender, so handlers must get the stage from e.State.
    ''' </summary>
    Public Event ProcessDDLStage(ByVal sender As Object, ByVal e As EventProcessDDL)

    ''' <summary>
    ''' lookandfeel is used only to skin the message boxes and is never reassigned. All work shares
    ''' the gdbSetting connection, which the Finally closes on every exit from the Try, including
    ''' the Exit Sub branches.
    ''' </summary>
    Public Sub RunDDL(ByRef lookandfeel As DevExpress.LookAndFeel.UserLookAndFeel)
        ' OpenDB sits outside the Try, so an exception from it reaches the caller directly and the
        ' Finally's CloseDB never runs.
        gdbSetting.OpenDB()

        Dim arg = New EventProcessDDL()
        arg.State = EnumerationProcessDDL.Checking
        RaiseEvent ProcessDDLStage(Nothing, arg)
        Try
            ' Controls whether the upgrade block runs. It is set for a freshly created card-type
            ' table and for a stored version older than gstrVersion.
            Dim shwMsg = False
            ' On a fresh database the table is created and seeded with the current version, and
            ' shwMsg still triggers the full upgrade. That is why each later step checks for
            ' existence first and is safe to run against a database that already has the object.
            If Not Me.IsTableExists(gdbSetting.DBConnection, STR_TAB_CardType, False) Then
                Call Me.ExecuteNonQuery(gdbSetting, SQLDDLCreateTableLEStockCardType, False)
                Call Me.ExecuteNonQuery(gdbSetting, SQLDDLInsertDataType + gstrVersion + "')", False)
                shwMsg = True
            Else
                ' The stored version comes back as text and both sides are parsed by
                ' System.Version, so each must be in dotted numeric form. Version compares
                ' component by component: stored 1.9 against application 1.10 counts as older (9 <
                ' 10), whereas a plain string comparison would not. Stored 1.2 against application
                ' 1.2.0 also counts as older, because a missing build component is -1.
                Dim dblVersion = Me.ExecuteScalar(gdbSetting, SQLDDLTableStockCardTypeGetCurrentVersion, False).ToString()
                Dim clientVersion As Version = New Version(dblVersion)
                Dim AppVersion As Version = New Version(gstrVersion)
                If clientVersion < AppVersion Then
                    shwMsg = True
                ElseIf clientVersion = AppVersion Then
                    ' Versions match, so nothing runs. The Finally still closes the connection,
                    ' but no Completed stage is raised.
                    Exit Sub
                Else
                    ' The database is newer than this client. The user is warned and the admin
                    ' tool is launched instead of touching the schema.
                    XtraMessageBox.Show(lookandfeel, My.Resources.Msg_DowngradeClient, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK)
                    ' The admin folder is derived from the client folder by text replacement, so a
                    ' startup path ending in \Client becomes one ending in \Admincontrol. Every
                    ' occurrence of \Client is replaced. A path without that text is left
                    ' unchanged, and the launch then looks in the client folder itself.
                    Dim upPath = Application.StartupPath.Replace("\Client", "\Admincontrol")
                    Dim psi As New System.Diagnostics.ProcessStartInfo()
                    psi.FileName = "eStockCardAdminControl.exe"
                    psi.WorkingDirectory = upPath
                    Try
                        ' Application.Exit only posts a shutdown and returns, so control continues
                        ' past this If. Because shwMsg is still False here, the upgrade block is
                        ' skipped and the Finally closes the connection before the application
                        ' ends.
                        System.Diagnostics.Process.Start(psi)
                        Application.Exit()
                    Catch ex As Exception
                        Application.Exit()
                        Exit Sub
                    End Try
                End If
            End If
            If shwMsg Then
                ' Modal notice. The Run stage is raised only after the user dismisses it.
                XtraMessageBox.Show(lookandfeel, My.Resources.Msg_STRUPDATING, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                arg.State = EnumerationProcessDDL.Run
                RaiseEvent ProcessDDLStage(Nothing, arg)

                Try
                    ' The language script is optional: if the file is missing from the startup
                    ' folder, this step is skipped silently and the schema steps still run.
                    If System.IO.File.Exists(Application.StartupPath + "\INSERT_Q_LANG_TableLanguage.sql") Then
                        Dim strCreateTablesql As System.IO.FileInfo = New IO.FileInfo(Application.StartupPath + "\INSERT_Q_LANG_TableLanguage.sql")
                        Dim strCreateTableText As Text.StringBuilder = New Text.StringBuilder
                        Dim reader As IO.StreamReader = strCreateTablesql.OpenText
                        ' The whole script is read into memory as one string and sent in a single
                        ' call.
                        strCreateTableText.Append(reader.ReadToEnd())
                        reader.Close()

                        ' This uses a separate connection built from the connection string rather
                        ' than the shared gdbSetting connection. SMO's
                        ' ServerConnection.ExecuteNonQuery splits a script on GO batch separators,
                        ' which a plain SqlCommand cannot do.
                        Dim objConnection As SqlConnection = New SqlConnection(gdbSetting.DBConnectionString)
                        Dim objServer As Microsoft.SqlServer.Management.Smo.Server

                        ' Using disposes this extra connection whether or not the script succeeds.
                        Using objConnection
                            objServer = New Microsoft.SqlServer.Management.Smo.Server(New Microsoft.SqlServer.Management.Common.ServerConnection(objConnection))
                            ' ServerConnection.StatementTimeout is in seconds and applies to each
                            ' batch of the script.
                            objServer.ConnectionContext.StatementTimeout = gintTimeOutDefault
                            objServer.ConnectionContext.ExecuteNonQuery(strCreateTableText.ToString())
                        End Using
                    End If
                Catch ex As Exception
                    ' Any failure in the language script aborts the whole upgrade. Because the new
                    ' version row is written only further down, the database keeps its old version
                    ' and the upgrade is attempted again on the next start.
                    XtraMessageBox.Show(lookandfeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    arg.State = EnumerationProcessDDL.Completed
                    RaiseEvent ProcessDDLStage(Nothing, arg)
                    Exit Sub
                End Try

                ' The column steps follow one pattern: probe on the already-open connection, then
                ' add the column through the DBsetting overload of AlterTable with False, which
                ' leaves the connection open for the next step. The -1 length never reaches the
                ' SQL, because AlterTable ignores Length.
                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_GROUP, STR_TAB_GROUP_FLD_CARDTYPE, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_GROUP, STR_TAB_GROUP_FLD_CARDTYPE, "int", -1, False)
                End If

                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_CardType, STR_TAB_CardType_FLD_ID, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_CardType, STR_TAB_CardType_FLD_ID, "int", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_CardType, STR_TAB_CardType_FLD_StockCardName, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_CardType, STR_TAB_CardType_FLD_StockCardName, "NVARCHAR", -1, False)
                End If

                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_CardType, STR_TAB_CardType_FLD_GoodsVATPer, False) Then
                    ' Precision and scale travel inside the type text, because AlterTable has no
                    ' other way to size a column.
                    Call Me.AlterTable(gdbSetting, STR_TAB_CardType, STR_TAB_CardType_FLD_GoodsVATPer, "DECIMAL(12,2)", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_CardType, STR_TAB_CardType_FLD_ServVATPer, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_CardType, STR_TAB_CardType_FLD_ServVATPer, "DECIMAL(12,2)", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_CardType, STR_TAB_CardType_FLD_ISGENSALEANDDIS, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_CardType, STR_TAB_CardType_FLD_ISGENSALEANDDIS, "bit", -1, False)
                End If

                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_USER_GROUP, STR_TAB_CardType_FLD_CARDVIEWNAME, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_USER_GROUP, STR_TAB_CardType_FLD_CARDVIEWNAME, "NVARCHAR", -1, False)
                End If

                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_CT_VIEW, STR_TAB_CT_VIEW_FLD_CARDTYPEID, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_CT_VIEW, STR_TAB_CT_VIEW_FLD_CARDTYPEID, "INT", -1, False)
                End If

                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_CT_VIEW, STR_TAB_CT_VIEW_FLD_CARDVIEWID, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_CT_VIEW, STR_TAB_CT_VIEW_FLD_CARDVIEWID, "INT", -1, False)
                End If

                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_LNSTOCK_CODE_VIEW, STR_TAB_LNSTOCK_CODE_VIEW_FLD_CARDTYPEID, False) Then
                    ' The 50 is passed as Length, but AlterTable ignores it, so the column is
                    ' added as plain INT.
                    Call Me.AlterTable(gdbSetting, STR_TAB_LNSTOCK_CODE_VIEW, STR_TAB_LNSTOCK_CODE_VIEW_FLD_CARDTYPEID, "INT", 50, False)
                End If

                ' The statement is run through ExecuteScalar and its result is discarded. A
                ' SqlException is shown in a message box and the sequence continues.
                Call Me.ExecuteScalar(gdbSetting, SQLDDLAddColumnTB_ST_CARD_VAT, False)
                Call Me.ExecuteScalar(gdbSetting, "", False)
                Call Me.ExecuteScalar(gdbSetting, "", False)
                Call Me.ExecuteScalar(gdbSetting, "", False)

                If Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    ' This condition is not negated: the prepared ALTER COLUMN runs only when the
                    ' column is already present, since altering a missing column would fail.
                    Call Me.ExecuteScalar(gdbSetting, SQLDDLAlterColumn, False)
                End If
                If Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.ExecuteScalar(gdbSetting, SQLDDLAlterColumn_TPC, False)
                End If
                If Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.ExecuteScalar(gdbSetting, SQLDDLAlterColumn_SCR_ALT, False)
                End If
                If Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.ExecuteScalar(gdbSetting, SQLDDLAlterColumn_TPC_TB, False)
                End If
                If Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.ExecuteScalar(gdbSetting, "", False)
                End If
                Call Me.ExecuteScalar(gdbSetting, "", False)

                ' Writes the new version row that the next start compares against. Later steps
                ' that fail inside the helpers are shown and skipped, not rolled back, so this row
                ' is written even if some of them fail.
                Call Me.ExecuteNonQuery(gdbSetting, SQLDDLInsertDataType + gstrVersion + "')", False)
                Call Me.ExecuteNonQuery(gdbSetting, SQLDDLUpdateLowStockLevelCheckingSetting, False)

                ' These statements run on every upgrade pass with no existence check in this
                ' method.
                Call Me.ExecuteNonQuery(gdbSetting, SQLDDLSetDefaultCardTypeForStockCard, False)
                Call Me.ExecuteNonQuery(gdbSetting, SQLDDLCreateIndex_TB_GP_SETTING_BCH, False)

                If Me.IsTableExists(gdbSetting.DBConnection, STR_TAB_STCARD_PRCCold, False) Then
                    Call Me.ExecuteNonQuery(gdbSetting, SQLDDLCreateTableTB_GP_DCMT_DX_PRC_COLD, False)
                End If

                Call Me.ExecuteNonQuery(gdbSetting, SQLDDLCreateIndex_TB_GP_DEBTOR_BCH, False)
                Call Me.ExecuteNonQuery(gdbSetting, SQLDDLUpdateCardFormat, False)
                Call Me.ExecuteNonQuery(gdbSetting, "", False)
                Call Me.ExecuteNonQuery(gdbSetting, "", False)
                Call Me.ExecuteNonQuery(gdbSetting, "", False)

                ' Uses the DBsetting overload of IsColumnExists, which reopens the shared
                ' connection if it has been closed. The seed data runs only right after the column
                ' is added, so existing permission values are not overwritten when the upgrade
                ' runs again.
                If Not IsColumnExists(gdbSetting, STR_TAB_USER_GROUP, STR_TAB_USER_GROUP_FLD_ISALLOWEDITPRICE, False) Then
                    AlterTable(gdbSetting, STR_TAB_USER_GROUP, STR_TAB_USER_GROUP_FLD_ISALLOWEDITPRICE, "bit", 1, False, False)
                    Call Me.ExecuteNonQuery(gdbSetting, SQLDDLInitialDataAllowEditPrice, False)
                End If
                If Not IsColumnExists(gdbSetting, STR_TAB_USER_GROUP, STR_TAB_USER_GROUP_FLD_ISDONTNEEDAPPROVAL, False) Then
                    AlterTable(gdbSetting, STR_TAB_USER_GROUP, STR_TAB_USER_GROUP_FLD_ISDONTNEEDAPPROVAL, "bit", 1, False, False)
                    Call Me.ExecuteNonQuery(gdbSetting, SQLDDLInitialDataAllowDontApproval, False)
                End If
                If Not IsColumnExists(gdbSetting, STR_TAB_USER_GROUP, STR_TAB_USER_GROUP_FLD_ISCANDELETEEARLIERCARD, False) Then
                    AlterTable(gdbSetting, STR_TAB_USER_GROUP, STR_TAB_USER_GROUP_FLD_ISCANDELETEEARLIERCARD, "bit", 1, False, False)
                    Call Me.ExecuteNonQuery(gdbSetting, SQLDDLInitialDataAllowDeleteEarlierCard, False)
                End If
                If Not IsColumnExists(gdbSetting, STR_TAB_USER_GROUP, STR_TAB_USER_GROUP_FLD_ISCANDELETELATERCARD, False) Then
                    AlterTable(gdbSetting, STR_TAB_USER_GROUP, STR_TAB_USER_GROUP_FLD_ISCANDELETELATERCARD, "bit", -1, False, False)
                    Call Me.ExecuteNonQuery(gdbSetting, SQLDDLInitialDataAllowDeleteLaterCard, False)
                End If

                Call Me.ExecuteNonQuery(gdbSetting, "", False)

                If Me.IsTableExists(gdbSetting.DBConnection, STR_TAB_STCARD_SCRAP, False) Then
                    Call Me.ExecuteNonQuery(gdbSetting, SQLDDLCreateTableTB_GP_DCMT_DX_SCRAP, False)
                End If

                Call Me.AlterCOlumn(gdbSetting, "", "", "", -1, False, True)

                ' Creates the table only when it is missing, so repeated upgrade passes do not
                ' fail here.
                If Not Me.IsTableExists(gdbSetting.DBConnection, STR_TAB_CardType_VIEWCOLS, False) Then
                    Call Me.ExecuteNonQuery(gdbSetting, SQLDDLCreateTableTB_GP_CARDTYPE_VIEWCOLS, False)
                End If

                Call Me.ExecuteNonQuery(gdbSetting, "", False)

                If Me.IsTableExists(gdbSetting.DBConnection, "", False) Then
                    Call Me.ExecuteNonQuery(gdbSetting, "", False)
                End If
                If Me.IsTableExists(gdbSetting.DBConnection, "", False) Then
                    Call Me.ExecuteNonQuery(gdbSetting, "", False)
                End If

                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_LNSTOCK_CODE_VIEW, STR_TAB_LNSTOCK_CODE_VIEW_FLD_CARDVIEWID, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_LNSTOCK_CODE_VIEW, STR_TAB_LNSTOCK_CODE_VIEW_FLD_CARDVIEWID, "INT", -1, False)
                End If

                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_SALE_TYPE, STR_TAB_SALE_TYPE_FLD_CODE, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_SALE_TYPE, STR_TAB_SALE_TYPE_FLD_CODE, "NVARCHAR", -1, False)
                End If

                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_ALLOW_SALE_TYPE, STR_TAB_ALLOW_SALE_TYPE_FLD_CODE, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_ALLOW_SALE_TYPE, STR_TAB_ALLOW_SALE_TYPE_FLD_CODE, "NVARCHAR", -1, False)
                End If

                'Goods
                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_GOODS, STR_TAB_GOODS_FLD_GOODS_ISVAT, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_GOODS, STR_TAB_GOODS_FLD_GOODS_ISVAT, "BIT", -1, False)
                End If

                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_GOODS, STR_TAB_GOODS_FLD_GOODS_ISVATINCLUDED, False) Then
                    Call Me.AlterTable(gdbSetting, STR_TAB_GOODS, STR_TAB_GOODS_FLD_GOODS_ISVATINCLUDED, "BIT", -1, False)
                End If

                ' The column name is given as a literal here instead of a named constant.
                If Not Me.IsColumnExists(gdbSetting.DBConnection, STR_TAB_GP_DEBTOR, "CATEGORY", False) Then
                    Call AlterTable(gdbSetting, STR_TAB_GP_DEBTOR, "CATEGORY", "int", -1, False)
                End If

                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If
                If Not Me.IsColumnExists(gdbSetting.DBConnection, "", "", False) Then
                    Call Me.AlterTable(gdbSetting, "", "", "", -1, False)
                End If

                If Not IsColumnExists(gdbSetting, STR_TAB_STORECODE, STR_TAB_STORECODE_FLD_GOODSCODE, False) Then
                    AlterTable(gdbSetting, STR_TAB_STORECODE, STR_TAB_STORECODE_FLD_GOODSCODE, "NVARCHAR", -1, False, False)
                End If

                ' True makes ExecuteNonQuery call OpenDB before and CloseDB after this statement
                ' on the shared setting. The checks that follow use the DBsetting overload of
                ' IsColumnExists, which calls OpenDB again whenever DBConnection.State is not
                ' Open.
                ExecuteNonQuery(gdbSetting, "" + gstrVersion + "", True)

                If Not IsColumnExists(gdbSetting, STR_TAB_STORECODE, STR_TAB_STORECODE_FLD_INCOME_CODE, False) Then
                    AlterTable(gdbSetting, STR_TAB_STORECODE, STR_TAB_STORECODE_FLD_INCOME_CODE, "NVARCHAR", -1, False, False)
                End If

                ' With True, the check opens and closes the connection itself. The following
                ' AlterTable call still works with False, because it reopens the connection when
                ' its state is not Open.
                If Not IsColumnExists(gdbSetting, STR_TAB_STORECODE, STR_TAB_STORECODE_FLD_LOANCODE, True) Then
                    AlterTable(gdbSetting, STR_TAB_STORECODE, STR_TAB_STORECODE_FLD_LOANCODE, "NVARCHAR", -1, False, False)
                End If

                If Not IsColumnExists(gdbSetting, STR_TAB_STORECODE, STR_TAB_STORECODE_FLD_PAYABLECODE, False) Then
                    AlterTable(gdbSetting, STR_TAB_STORECODE, STR_TAB_STORECODE_FLD_PAYABLECODE, "NVARCHAR", -1, False, False)
                End If

                If Not IsColumnExists(gdbSetting, STR_TAB_STOCK, STR_TAB_STOCK_FLD_GOODSTRANSACTION, False) Then
                    AlterTable(gdbSetting, STR_TAB_STOCK, STR_TAB_STOCK_FLD_GOODSTRANSACTION, "UniqueIdentifier", -1, False, False)
                End If

                ' The column is added through a prepared statement instead of AlterTable, so that
                ' statement is responsible for the column definition.
                If Not IsColumnExists(gdbSetting, STR_TAB_USER_GROUP, STR_TAB_USER_GROUP_FLD_CAN_CHANGEPRICE, False) Then
                    ExecuteNonQuery(gdbSetting, SQLDDLAddNewColumnChangePriceRule, False)
                End If
                If Not IsColumnExists(gdbSetting, STR_TAB_LNSTOCK_CODE_VIEW, STR_TAB_LNSTOCK_CODE_VIEW_FLD_DEPTCODE, False) Then
                    ExecuteNonQuery(gdbSetting, SQLDDLAddNewColumnLnStockCodeView, False)
                End If
                ' Each probe here uses the DBsetting overload, so a connection closed by a
                ' preceding call that passed True is reopened before the query.
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", False)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", False)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", False)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", True)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", True)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", True)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", True)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", True)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", False)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", False)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", False)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", True)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", False)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", True)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", True)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", False)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", False)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", False)
                End If
                If Not IsColumnExists(gdbSetting, "", "", False) Then
                    ExecuteNonQuery(gdbSetting, "", False)
                End If

                ' Complete
                arg.State = EnumerationProcessDDL.Completed
                ' Completed is raised only here at the normal end of the upgrade. The final notice
                ' is not given the look-and-feel, so it uses the default skin.
                RaiseEvent ProcessDDLStage(Nothing, arg)
                XtraMessageBox.Show(My.Resources.Msg_QUPCOMPLETE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

        Catch ex As SqlClient.SqlException
            ' Only SqlException is caught here. Any other exception type reaches the caller after
            ' the Finally has run.
            MsgBox(ex.Message)
        Finally
            gdbSetting.CloseDB()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row, Nothing when the query returns no rows, and
    ''' DBNull when that value is NULL. It also returns Nothing after a SqlException, which it
    ''' reports in a message box. sqlstring runs verbatim with no parameters. With OpenConnection
    ''' False, the caller's connection must already be open, because this overload does not check
    ''' its state.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String, Optional ByVal OpenConnection As Boolean = True) As Object
        ExecuteScalar = Nothing
        Try
            If OpenConnection Then dbset.OpenDB()
            Dim sqlcomm As New SqlClient.SqlCommand
            sqlcomm.Connection = dbset.DBConnection
            sqlcomm.CommandText = sqlstring
            ExecuteScalar = sqlcomm.ExecuteScalar()
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then dbset.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' Returns the affected-row count boxed as Object. That count is -1 for DDL such as ALTER or
    ''' CREATE. The result is Nothing after a SqlException, which is shown rather than thrown. The
    ''' OpenConnection rules are the same as for ExecuteScalar.
    ''' </summary>
    Public Function ExecuteNonQuery(ByRef dbset As DBsetting, ByVal sqlstring As String, Optional ByVal OpenConnection As Boolean = True) As Object
        ExecuteNonQuery = Nothing
        Try
            If OpenConnection Then dbset.OpenDB()
            Dim sqlcomm As New SqlClient.SqlCommand
            sqlcomm.Connection = dbset.DBConnection
            sqlcomm.CommandText = sqlstring
            ExecuteNonQuery = sqlcomm.ExecuteNonQuery()
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then dbset.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' Builds ALTER Table &lt;t&gt; ALTER COLUMN &lt;c&gt; &lt;type&gt; NULL or Not NULL. For
    ''' example, T, C, INT and False give "ALTER Table T ALTER COLUMN C INT NULL  ". Length is never
    ''' used, so any size belongs in DataType. Identifiers are concatenated unquoted, so names with
    ''' spaces or reserved words need brackets from the caller. The result is True only when the
    ''' statement ran without a SqlException.
    ''' </summary>
    Public Function AlterCOlumn(ByRef dbset As DBsetting, ByVal TableName As String, ByVal ColName As String, ByVal DataType As String, ByVal Length As Integer, Optional ByVal OpenConnection As Boolean = True, Optional ByVal NotNuLLCOll As Boolean = False) As Boolean
        Dim returnValue As Boolean = False
        Try
            If OpenConnection Then dbset.OpenDB()
            Dim sqlcomm As New SqlClient.SqlCommand
            sqlcomm.Connection = dbset.DBConnection
            ' IIf returns Object, hence the ToString. It evaluates both branches, which is
            ' harmless here because both are constant strings.
            sqlcomm.CommandText = "ALTER Table " & TableName & " ALTER COLUMN " & ColName & " " & DataType & IIf(NotNuLLCOll, " Not NULL", " NULL ").ToString & " "
            Dim i As Integer = sqlcomm.ExecuteNonQuery()
            returnValue = True
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then dbset.CloseDB()
        End Try
        Return returnValue
    End Function
    ''' <summary>
    ''' Adds a column with ALTER Table &lt;t&gt; ADD &lt;c&gt; &lt;type&gt; NULL or Not NULL. For
    ''' example, TB, FLD and bit give "ALTER Table TB ADD FLD bit NULL ". Length is ignored, so a
    ''' sized type must be written into DataType, as in DECIMAL(12,2). Adding a column that already
    ''' exists raises a SqlException, which is shown, and the method returns False. Adding a Not
    ''' NULL column without a default to a table that has rows fails the same way.
    ''' </summary>
    Public Function AlterTable(ByRef dbset As DBsetting, ByVal TableName As String, ByVal ColName As String, ByVal DataType As String, ByVal Length As Integer, Optional ByVal OpenConnection As Boolean = True, Optional ByVal NotNuLLCOll As Boolean = False) As Boolean
        Dim returnValue As Boolean = False
        Try
            If OpenConnection Then dbset.OpenDB()
            ' The connection is reopened whenever it is not open, even when the caller passed
            ' False. This lets calls with False recover after an earlier helper closed the
            ' connection. Because the Finally closes only when OpenConnection is True, a
            ' connection reopened here stays open for the next step.
            If dbset.DBConnection.State <> ConnectionState.Open Then
                dbset.OpenDB()
            End If


            Dim sqlcomm As New SqlClient.SqlCommand
            sqlcomm.Connection = dbset.DBConnection
            sqlcomm.CommandText = "ALTER Table " & TableName & " ADD " & ColName & " " & DataType & IIf(NotNuLLCOll, " Not NULL", " NULL ").ToString & " "
            Dim i As Integer = sqlcomm.ExecuteNonQuery()
            returnValue = True
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then dbset.CloseDB()
        End Try
        Return returnValue
    End Function
   ''' <summary>
   ''' Same statement as the DBsetting overload, but it opens and closes the given SqlConnection
   ''' directly. Callers passing True must hand in a closed connection. Calling Open on an
   ''' already-open connection throws InvalidOperationException, which this method does not catch.
   ''' </summary>
   Public Function AlterTable(ByRef sqlconn As SqlConnection, ByVal TableName As String, ByVal ColName As String, ByVal DataType As String, ByVal Length As Integer, Optional ByVal OpenConnection As Boolean = True, Optional ByVal NotNullColl As Boolean = False) As Boolean
        Dim returnValue As Boolean = False
        Try
            If OpenConnection Then sqlconn.Open()
            If sqlconn.State <> ConnectionState.Open Then
                sqlconn.Open()
            End If
            Dim sqlcomm As New SqlClient.SqlCommand
            sqlcomm.Connection = sqlconn
            sqlcomm.CommandText = "ALTER Table " & TableName & " ADD " & ColName & " " & DataType & IIf(NotNullColl, " Not NULL", " NULL ").ToString & " "
            Dim i As Integer = sqlcomm.ExecuteNonQuery()
            returnValue = True
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then sqlconn.Close()
        End Try
        Return returnValue
    End Function
    ''' <summary>
    ''' Drops a column with ALTER TABLE &lt;t&gt; DROP COLUMN &lt;c&gt;. SQL Server refuses to drop
    ''' a column that still has a default, check, key or index on it. That failure arrives as a
    ''' SqlException, is shown, and yields False.
    ''' </summary>
    Public Function DropColumn(ByRef dbset As DBsetting, ByVal TableName As String, ByVal ColName As String, Optional ByVal OpenConnection As Boolean = True) As Boolean
        Dim returnValue As Boolean = False
        Try
            If OpenConnection Then dbset.OpenDB()
            Dim sqlcomm As New SqlClient.SqlCommand
            sqlcomm.Connection = dbset.DBConnection
            sqlcomm.CommandText = "ALTER TABLE " & TableName & " DROP COLUMN " & ColName & ""
            Dim i As Integer = sqlcomm.ExecuteNonQuery()
            returnValue = True
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then dbset.CloseDB()
        End Try
        Return returnValue
    End Function
    ''' <summary>
    ''' Unlike AlterTable, this overload does not check the connection state. With False, the
    ''' connection must already be open, or ExecuteNonQuery throws InvalidOperationException, which
    ''' is not caught.
    ''' </summary>
    Public Function DropColumn(ByRef sqlConn As SqlConnection, ByVal TableName As String, ByVal ColName As String, Optional ByVal OpenConnection As Boolean = True) As Boolean
        Dim returnValue As Boolean = False
        Try
            If OpenConnection Then sqlConn.Open()

            Dim sqlcomm As New SqlClient.SqlCommand
            sqlcomm.Connection = sqlConn
            sqlcomm.CommandText = "ALTER TABLE " & TableName & " DROP COLUMN " & ColName & ""
            Dim i As Integer = sqlcomm.ExecuteNonQuery()
            returnValue = True
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then sqlConn.Close()
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Looks for a user table (type U) with the named column by joining sys.columns to sys.objects.
    ''' Both names are sent as parameters, so matching follows the database collation. Nothing is
    ''' turned into String.Empty so each parameter always carries a value. The result starts as True
    ''' and is cleared only when no non-blank name comes back. A SqlException therefore reports the
    ''' column as existing, and callers that gate ALTER statements on this result skip the change.
    ''' </summary>
    Public Function IsColumnExists(ByRef dbset As DBsetting, ByVal TableName As String, ByVal ColName As String, Optional ByVal OpenConnection As Boolean = True) As Boolean
        Dim returnValue As Boolean = True
        Try
            If OpenConnection Then dbset.OpenDB()
            ' With False, the shared connection is still reopened if it is not open. RunDDL
            ' depends on this after a step that passed True.
            If Not OpenConnection Then
                If dbset.DBConnection.State <> ConnectionState.Open Then
                    dbset.OpenDB()
                End If
            End If

            Dim sqlcomm As New SqlClient.SqlCommand
            sqlcomm.Connection = dbset.DBConnection
            sqlcomm.CommandText = "SELECT c.name FROM sys.columns c JOIN sys.objects o ON o.object_id = c.object_id AND o.type = 'U' AND c.name = @ColName AND o.name = @TableName"
            sqlcomm.Parameters.AddWithValue("@ColName", If(ColName, String.Empty))
            sqlcomm.Parameters.AddWithValue("@TableName", If(TableName, String.Empty))
            ' OrElse short-circuits, so the String conversion below is reached only when a real
            ' value came back. A query that matches no row yields Nothing.
            If Convert.IsDBNull(sqlcomm.ExecuteScalar()) OrElse sqlcomm.ExecuteScalar() Is Nothing Then
                returnValue = False
            Else
                If CType(sqlcomm.ExecuteScalar(), String).Trim = String.Empty Then
                    returnValue = False
                End If
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then dbset.CloseDB()
        End Try
        Return returnValue
    End Function
    ''' <summary>
    ''' Same query as the DBsetting overload, with no reopen logic. With False, the connection must
    ''' already be open. A closed connection makes ExecuteScalar throw InvalidOperationException,
    ''' which is not caught. On a SqlException, the result stays True.
    ''' </summary>
    Public Function IsColumnExists(ByRef sqlconn As SqlConnection, ByVal TableName As String, ByVal ColName As String, Optional ByVal OpenConnection As Boolean = True) As Boolean
        Dim returnValue As Boolean = True
        Try
            If OpenConnection Then sqlconn.Open()
            Dim sqlcomm As New SqlClient.SqlCommand
            sqlcomm.Connection = sqlconn
            sqlcomm.CommandText = "SELECT c.name FROM sys.columns c JOIN sys.objects o ON o.object_id = c.object_id AND o.type = 'U' AND c.name = @ColName AND o.name = @TableName"
            sqlcomm.Parameters.AddWithValue("@ColName", If(ColName, String.Empty))
            sqlcomm.Parameters.AddWithValue("@TableName", If(TableName, String.Empty))
            If Convert.IsDBNull(sqlcomm.ExecuteScalar()) OrElse sqlcomm.ExecuteScalar() Is Nothing Then
                returnValue = False
            Else
                If CType(sqlcomm.ExecuteScalar(), String).Trim = String.Empty Then
                    returnValue = False
                End If
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then sqlconn.Close()
        End Try
        Return returnValue
    End Function
    ''' <summary>
    ''' Looks the name up in the sysobjects compatibility view, restricted to user tables (type U).
    ''' As with the column checks, the result stays True when a SqlException occurs. With True, the
    ''' given connection must start closed, because it is opened and then closed here.
    ''' </summary>
    Public Function IsTableExists(ByRef sqlconn As SqlConnection, ByVal TableName As String, Optional ByVal OpenConnection As Boolean = True) As Boolean
        Dim returnValue As Boolean = True
        Try
            If OpenConnection Then sqlconn.Open()
            Dim sqlcomm As New SqlClient.SqlCommand
            sqlcomm.Connection = sqlconn
            sqlcomm.CommandText = "SELECT name FROM sysobjects WHERE name = @TableName AND type = 'U'"
            sqlcomm.Parameters.AddWithValue("@TableName", If(TableName, String.Empty))
            If Convert.IsDBNull(sqlcomm.ExecuteScalar()) OrElse sqlcomm.ExecuteScalar() Is Nothing Then
                returnValue = False
            Else
                If CType(sqlcomm.ExecuteScalar(), String).Trim = String.Empty Then
                    returnValue = False
                End If
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then sqlconn.Close()
        End Try
        Return returnValue
    End Function

End Class
