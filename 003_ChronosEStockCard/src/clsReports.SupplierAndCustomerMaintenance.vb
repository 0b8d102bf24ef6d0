' Loads the supplier and customer master-maintenance reports into a DataSet that the caller
' supplies, using one pair of functions per party type that follow the same path. Each master
' function builds its SELECT from resource SQL fragments and fills the report-description table.
' It then calls its item function to fill the item-description table in the same DataSet. Next it
' labels matching rows of the column-names table and renames report columns from an imagetype
' lookup for the company and current user. The builder, the temp DataSet and the adapter field are
' shared by all four functions, so each call resets them before use. Errors are shown in a message
' box and flagged through gblnErr rather than thrown, and the DataSet is returned either way.
Imports eStockCardCustomReport
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.data
Imports DevExpress.XtraEditors

Partial Public Class clsReports

    ''' <summary>
    ''' Scratch DataSet for the imagetype lookup; each master call recreates it, so its contents
    ''' never outlive one call.
    ''' </summary>
    Private dsTemp As DataSet
    ''' <summary>
    ''' Shared query builder; every function assigns a new one before appending and sets it to
    ''' Nothing when done, so a callee such as GetSupplierItem leaves it Nothing for its caller.
    ''' </summary>
    Private strSQLQueryCommand As StringBuilder

#Region "Maintenance - Supplier"
    ''' <summary>
    ''' Returns the same ds object the caller passed, with rows added. An intRowLimit of -1 means no
    ''' row cap, and a non-empty strwhereclause is added as extra SQL after the company filter.
    ''' </summary>
    Public Function GetSupplierMasterMainteneance(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim sTopString As String = ""
        ' Any value other than -1, zero included, produces a TOP fragment; e.g. 50 gives
        ' SelectTopString followed by 50, placed between PartA and PartA_End.
        If intRowLimit <> -1 Then
            sTopString = My.Resources.SQLScripts.SelectTopString & intRowLimit
        End If

        Try
            adapter = New SqlDataAdapter
            strSQLQueryCommand = New System.Text.StringBuilder
            dsTemp = New DataSet()

            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierMasterMainteneance_PartA & sTopString & My.Resources.SQLScripts.PartA_End)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierMasterMainteneance_PartB)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierMasterMainteneance_PartC)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierMasterMainteneance_PartD)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierMasterMainteneance_PartE)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierMasterMainteneance_PartF)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierMasterMainteneance_PartG)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierMasterMainteneance_PartH)
            ' company_id is an Integer, so only its numeric text is concatenated into the filter.
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierMasterMainteneance_PartI & company_id)
            If strwhereclause.ToString <> String.Empty Then
                ' The caller's filter text is joined with AndClause and goes into the SQL exactly
                ' as passed.
                strSQLQueryCommand.Append(My.Resources.SQLScripts.AndClause & strwhereclause)
            End If
            strSQLQueryCommand.Append(My.Resources.SQLScripts.CondModelFieldClause)

            dbconn.OpenDB()
            adapter.SelectCommand = New SqlClient.SqlCommand
            adapter.SelectCommand.Connection = dbconn.DBConnection
            adapter.SelectCommand.CommandText = strSQLQueryCommand.ToString
            adapter.SelectCommand.CommandTimeout = gCmdTimeoutToServer
            ' If ds already holds a table with this name, Fill adds the rows to it instead of
            ' creating a new table.
            adapter.Fill(ds, My.Resources.Report_TbName_ReportDesc)
            ' Fills the item table in the same DataSet and closes dbconn itself. Any error there
            ' is handled inside GetSupplierItem and only shows up as gblnErr, so this method
            ' carries on.
            GetSupplierItem(dbconn, company_id, ds, strwhereclause)

            Dim intCtr As Integer = 0
            ' Requires ds to already contain the column-names table, which nothing here creates;
            ' if it is absent, the With target is Nothing and the catch block reports the
            ' resulting error.
            For intCtr = 0 To ds.Tables(My.Resources.Report_TbName_ReportDesc).Rows.Count - 1
                With ds.Tables(My.Resources.Report_TbName_ColNames)
                    Dim i As Integer = 0
                    For i = 0 To .Rows.Count - 1
                        ' Only the first column-names row whose key in column 0 equals the report
                        ' row's key is touched.
                        If .Rows(i).Item(0).ToString = ds.Tables(My.Resources.Report_TbName_ReportDesc).Rows(intCtr).Item(0).ToString Then
                            ' A blank label is filled from the report row's column 1; e.g. a row
                            ' with key Code and an empty label takes the report's description for
                            ' Code.
                            If .Rows(i).Item(1).ToString = String.Empty Then
                                .Rows(i).Item(1) = ds.Tables(My.Resources.Report_TbName_ReportDesc).Rows(intCtr).Item(1).ToString
                                Exit For
                            End If
                            ' When a label already exists and the key does not contain
                            ' gSuffix_to_RemoveOnColName, the suffix is appended to the label. The
                            ' test reads column 0, not column 1, so another matching pass (a
                            ' repeated key or a second call on the same ds) appends it again.
                            If InStr(.Rows(i).Item(0).ToString(), gSuffix_to_RemoveOnColName, CompareMethod.Binary) = 0 Then
                                .Rows(i).Item(1) = .Rows(i).Item(1).ToString + gSuffix_to_RemoveOnColName
                            End If
                            Exit For
                        End If
                    Next
                End With
            Next

            ' GetSupplierItem set the builder to Nothing, so it must be recreated before the
            ' imagetype query.
            dsTemp = New DataSet()
            strSQLQueryCommand = New System.Text.StringBuilder

            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierMasterMainteneance_PartJ & company_id)
            ' The lookup is limited by company and by the current user's ID, so the renaming below
            ' can differ from user to user.
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierMasterMainteneance_PartK & gCurrentUser.UserID & My.Resources.SQLScripts.CondModuleVisibleImagetypeClause)

            ' No CommandTimeout is set on this command, so the SqlCommand default applies, unlike
            ' the other queries here and the customer version.
            adapter.SelectCommand = New SqlClient.SqlCommand
            adapter.SelectCommand.Connection = dbconn.DBConnection
            adapter.SelectCommand.CommandText = strSQLQueryCommand.ToString
            adapter.Fill(dsTemp, My.Resources.Report_TbName_Imagetypes)

            Dim i_img As Integer = 0
            ' Each lookup row maps an existing report column name (column 0) to a new name (column
            ' 1); rows naming no current column are skipped.
            For i_img = 0 To dsTemp.Tables(0).Rows.Count - 1
                Dim j_img As Integer = 0
                For j_img = 0 To ds.Tables(My.Resources.Report_TbName_ReportDesc).Columns.Count - 1
                    If dsTemp.Tables(0).Rows(i_img)(0).ToString = ds.Tables(My.Resources.Report_TbName_ReportDesc).Columns.Item(j_img).ColumnName Then
                        ' Renaming to a name another column already has raises an exception. That
                        ' exception lands in the catch block after the earlier renames have
                        ' already been applied.
                        ds.Tables(My.Resources.Report_TbName_ReportDesc).Columns.Item(j_img).ColumnName = dsTemp.Tables(0).Rows(i_img)(1).ToString
                        Exit For
                    End If
                Next
            Next

            adapter.Dispose()
            dbconn.CloseDB()
            strSQLQueryCommand = Nothing
        Catch ex As Exception
            ' The error is reported, not rethrown; callers must check gblnErr, because ds is still
            ' returned with whatever was loaded.
            gblnErr = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            adapter.Dispose()
            dbconn.CloseDB()
            strSQLQueryCommand = Nothing
        End Try

        GetSupplierMasterMainteneance = ds
    End Function

    ''' <summary>
    ''' Fills the item-description table of ds with supplier item rows for the company, using the
    ''' same extra filter as the master query. It opens and closes dbconn on its own, so it also
    ''' works when called directly.
    ''' </summary>
    Public Function GetSupplierItem(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "") As DataSet
        Try
            adapter = New SqlDataAdapter
            strSQLQueryCommand = New System.Text.StringBuilder

            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierItem_PartA)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierItem_PartB)

            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierItem_PartC)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetSupplierItem_PartD & company_id & My.Resources.SQLScripts.CondModelFieldClause)
            If strwhereclause.ToString <> String.Empty Then
                strSQLQueryCommand.Append(My.Resources.SQLScripts.AndClause & strwhereclause)
            End If
            strSQLQueryCommand.Append(My.Resources.SQLScripts.CondModelFieldClause)
            dbconn.OpenDB()
            adapter.SelectCommand = New SqlClient.SqlCommand
            adapter.SelectCommand.Connection = dbconn.DBConnection
            adapter.SelectCommand.CommandText = strSQLQueryCommand.ToString
            adapter.SelectCommand.CommandTimeout = gCmdTimeoutToServer
            adapter.Fill(ds, My.Resources.Report_TbName_ItemDesc)
            adapter.Dispose()
            dbconn.CloseDB()
            strSQLQueryCommand = Nothing
        Catch ex As Exception
            ' Failures are flagged and shown only here; a calling master function continues after
            ' this returns.
            gblnErr = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            adapter.Dispose()
            strSQLQueryCommand = Nothing
        End Try

        GetSupplierItem = ds
    End Function

#End Region

#Region "Maintenance - Customer"
    ''' <summary>
    ''' Customer counterpart of GetSupplierMasterMainteneance with the same parameters, steps and
    ''' error handling. It differs in its SQL fragments and in setting a timeout on the imagetype
    ''' query.
    ''' </summary>
    Public Function GetCustomerMasterMainteneance(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim sTopString As String = ""
        If intRowLimit <> -1 Then
            sTopString = My.Resources.SQLScripts.SelectTopString & intRowLimit
        End If

        Try
            adapter = New SqlDataAdapter
            strSQLQueryCommand = New System.Text.StringBuilder
            dsTemp = New DataSet()

            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerMasterMainteneance_PartA & sTopString & My.Resources.SQLScripts.PartA_End)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerMasterMainteneance_PartB)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerMasterMainteneance_PartC)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerMasterMainteneance_PartD)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerMasterMainteneance_PartE)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerMasterMainteneance_PartF)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerMasterMainteneance_PartG)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerMasterMainteneance_PartH)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerMasterMainteneance_PartI & company_id)
            If strwhereclause.ToString <> String.Empty Then
                strSQLQueryCommand.Append(My.Resources.SQLScripts.AndClause & strwhereclause)
            End If
            strSQLQueryCommand.Append(My.Resources.SQLScripts.CondModelFieldClause)

            dbconn.OpenDB()
            adapter.SelectCommand = New SqlClient.SqlCommand
            adapter.SelectCommand.Connection = dbconn.DBConnection
            adapter.SelectCommand.CommandText = strSQLQueryCommand.ToString
            adapter.SelectCommand.CommandTimeout = gCmdTimeoutToServer
            adapter.Fill(ds, My.Resources.Report_TbName_ReportDesc)
            ' As on the supplier path, items load into the shared ds and dbconn is closed on
            ' return, with errors only flagged through gblnErr.
            GetCustomerItem(dbconn, company_id, ds, strwhereclause)

            Dim intCtr As Integer = 0
            For intCtr = 0 To ds.Tables(My.Resources.Report_TbName_ReportDesc).Rows.Count - 1
                With ds.Tables(My.Resources.Report_TbName_ColNames)
                    Dim i As Integer = 0
                    For i = 0 To .Rows.Count - 1
                        If .Rows(i).Item(0).ToString = ds.Tables(My.Resources.Report_TbName_ReportDesc).Rows(intCtr).Item(0).ToString Then
                            ' A matched row with a blank label gets the report description.
                            ' Otherwise it gets the suffix, unless its key already contains it;
                            ' only the first matching row is changed.
                            If .Rows(i).Item(1).ToString = String.Empty Then
                                .Rows(i).Item(1) = ds.Tables(My.Resources.Report_TbName_ReportDesc).Rows(intCtr).Item(1).ToString
                                Exit For
                            End If
                            If InStr(.Rows(i).Item(0).ToString(), gSuffix_to_RemoveOnColName, CompareMethod.Binary) = 0 Then
                                .Rows(i).Item(1) = .Rows(i).Item(1).ToString + gSuffix_to_RemoveOnColName
                            End If
                            Exit For
                        End If
                    Next
                End With
            Next

            ' Rebuilt because GetCustomerItem left the shared builder as Nothing.
            dsTemp = New DataSet()
            strSQLQueryCommand = New System.Text.StringBuilder

            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerMasterMainteneance_PartJ & company_id)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerMasterMainteneance_PartK & gCurrentUser.UserID & My.Resources.SQLScripts.CondModuleVisibleImagetypeClause)

            adapter.SelectCommand = New SqlClient.SqlCommand
            adapter.SelectCommand.Connection = dbconn.DBConnection
            adapter.SelectCommand.CommandText = strSQLQueryCommand.ToString
            adapter.SelectCommand.CommandTimeout = gCmdTimeoutToServer
            ' Imagetype names for this company and user; column 0 is the current report column
            ' name and column 1 its replacement.
            adapter.Fill(dsTemp, My.Resources.Report_TbName_Imagetypes)

            Dim i_img As Integer = 0
            For i_img = 0 To dsTemp.Tables(0).Rows.Count - 1
                Dim j_img As Integer = 0
                For j_img = 0 To ds.Tables(My.Resources.Report_TbName_ReportDesc).Columns.Count - 1
                    If dsTemp.Tables(0).Rows(i_img)(0).ToString = ds.Tables(My.Resources.Report_TbName_ReportDesc).Columns.Item(j_img).ColumnName Then
                        ds.Tables(My.Resources.Report_TbName_ReportDesc).Columns.Item(j_img).ColumnName = dsTemp.Tables(0).Rows(i_img)(1).ToString
                        Exit For
                    End If
                Next
            Next

            adapter.Dispose()
            dbconn.CloseDB()
            strSQLQueryCommand = Nothing
        Catch ex As Exception
            ' Reported and flagged rather than thrown; ds is returned in whatever state it
            ' reached.
            gblnErr = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            adapter.Dispose()
            dbconn.CloseDB()
            strSQLQueryCommand = Nothing
        End Try

        GetCustomerMasterMainteneance = ds
    End Function

    ''' <summary>
    ''' Loads customer item rows into the item-description table of ds. It is built from five
    ''' fragments rather than the supplier's four and opens and closes dbconn itself.
    ''' </summary>
    Public Function GetCustomerItem(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "") As DataSet
        Try
            adapter = New SqlDataAdapter
            strSQLQueryCommand = New System.Text.StringBuilder

            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerItem_PartA)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerItem_PartB)

            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerItem_PartC)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerItem_PartD)
            strSQLQueryCommand.Append(My.Resources.SQLScripts.Report_GetCustomerItem_PartE & company_id & My.Resources.SQLScripts.CondModelFieldClause)
            If strwhereclause.ToString <> String.Empty Then
                strSQLQueryCommand.Append(My.Resources.SQLScripts.AndClause & strwhereclause)
            End If
            strSQLQueryCommand.Append(My.Resources.SQLScripts.CondModelFieldClause)
            dbconn.OpenDB()
            adapter.SelectCommand = New SqlClient.SqlCommand
            adapter.SelectCommand.Connection = dbconn.DBConnection
            adapter.SelectCommand.CommandText = strSQLQueryCommand.ToString
            adapter.SelectCommand.CommandTimeout = gCmdTimeoutToServer
            adapter.Fill(ds, My.Resources.Report_TbName_ItemDesc)
            adapter.Dispose()
            dbconn.CloseDB()
            strSQLQueryCommand = Nothing
        Catch ex As Exception
            ' The calling master function keeps going after this; only gblnErr marks the failure.
            gblnErr = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            adapter.Dispose()
            strSQLQueryCommand = Nothing
        End Try

        GetCustomerItem = ds
    End Function

#End Region

End Class
