' Lets the signed-in user rename the grid column labels of one screen, chosen by ScreenCode, which
' must be set before the form loads. On load it fetches the user's label rows for that screen and
' company into LabelTable, seeds fixed defaults when none exist, and binds them to the grid with
' KEY_NAME read-only and Value editable. Accept replaces all of that user's rows for the screen in
' one transaction and closes only if the save succeeds. Cancel sets LabelTable to Nothing before
' closing, and every close saves the grid and form layouts.
Imports DevExpress.XtraEditors
Imports System.Text
Imports DevExpress.XtraGrid.Columns
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout

Imports Chronos

Partial Public Class XtraFrmEditColumnName


    ''' <summary>
    ''' Used only as a holder for its InsertCommand, which runs the whole save batch and then the
    ''' COMMIT or ROLLBACK; recreated on each save.
    ''' </summary>
    Private daLabel As New SqlDataAdapter
    Private sbSQL As StringBuilder = Nothing


#Region "Private Class variable"

    Private objLocalizeText As New LocalizeText
    ''' <summary>
    ''' Selects which labels are loaded and which defaults are seeded, and scopes both the DELETE
    ''' and the INSERTs, so it must be set before Load runs.
    ''' </summary>
    Private strScreenCode As String

#End Region

#Region "Public Property"

    Public Property ScreenCode() As String
        Get
            Return strScreenCode
        End Get
        Set(ByVal Value As String)
            strScreenCode = Value
        End Set
    End Property


    ''' <summary>
    ''' Load replaces this with the lookup result, and the grid edits its first table through a
    ''' view; Cancel sets it to Nothing.
    ''' </summary>
    Private dsLabelTable As DataSet

    Public Property LabelTable() As DataSet
        Get
            Return dsLabelTable
        End Get
        Set(ByVal Value As DataSet)
            dsLabelTable = Value
        End Set
    End Property

#End Region

#Region "Private Function"

    Private Function SaveLabelSetting() As Boolean
        Dim intResult As Integer
        Dim k As Integer
        If Me.GridViewChgGridColumnName.RowCount = 0 Then
            Return False
        End If
        Try
            daLabel = New SqlDataAdapter
            sbSQL = New StringBuilder

            sbSQL.Append(" DELETE FROM  dbo.SYS_UL_LABEL_SET " & _
                         " WHERE   UserID ='" & FormatSQLValue(LoginUser.UserID) & "'" & _
                         " AND  CPNY_CD = @CPNY_CD" & _
                         " AND  SCR_CD = @SCR_CD" & vbNewLine)
            ' The index k here must match the one in the parameter loop below, so both loops walk
            ' the same rows in the same order.
            For k = 0 To Me.GridViewChgGridColumnName.RowCount - 1
                sbSQL.Append(" INSERT 	INTO  dbo.SYS_UL_LABEL_SET (" & _
                             " UserID, " & _
                             " KEY_NAME," & _
                             " Value, " & _
                             " SCR_CD, " & _
                             " CPNY_CD " & _
                             ")")
                sbSQL.Append(" SELECT	" & _
                             "'" & FormatSQLValue(LoginUser.UserID) & "', " & _
                             "@KEY_NAME" & CStr(k) & ", " & _
                             "@Value" & CStr(k) & ", " & _
                             "@SCR_CD," & _
                             "@CPNY_CD ")

            Next

            DBAccess.OpenDB()
            daLabel.InsertCommand = New SqlClient.SqlCommand
            daLabel.InsertCommand.Connection = DBAccess.DBConnection
            daLabel.InsertCommand.CommandType = CommandType.Text
            ' BEGIN TRANSACTION is sent with the batch so its changes stay pending until a
            ' separate COMMIT or ROLLBACK is sent on the same open connection.
            daLabel.InsertCommand.CommandText = "BEGIN TRANSACTION" & vbNewLine & _
                                                sbSQL.ToString
            daLabel.InsertCommand.Parameters.AddWithValue("@CPNY_CD", CStr(CompanyCode))
            daLabel.InsertCommand.Parameters.AddWithValue("@SCR_CD", strScreenCode)
            For k = 0 To Me.GridViewChgGridColumnName.RowCount - 1
                daLabel.InsertCommand.Parameters.AddWithValue("@KEY_NAME" & CStr(k), Me.GridViewChgGridColumnName.GetRowCellValue(k, "KEY_NAME").ToString)
                daLabel.InsertCommand.Parameters.AddWithValue("@Value" & CStr(k), Me.GridViewChgGridColumnName.GetRowCellValue(k, "Value").ToString)
            Next
            ' The result counts rows affected across the batch statements, and any positive count
            ' leads to the commit.
            intResult = daLabel.InsertCommand.ExecuteNonQuery
            If intResult > 0 Then
                ' Reuses the same command and connection so the COMMIT applies to the transaction
                ' opened above; the old parameters stay attached but are not referenced.
                daLabel.InsertCommand.CommandText = "COMMIT"
                daLabel.InsertCommand.ExecuteNonQuery()
                DBAccess.CloseDB()
                daLabel.Dispose()
                sbSQL = Nothing
                Return True
            Else
                daLabel.InsertCommand.CommandText = "ROLLBACK"
                daLabel.InsertCommand.ExecuteNonQuery()
                DBAccess.CloseDB()
                sbSQL = Nothing
                Return False
            End If
        Catch ex As Exception
            ' The error is shown first, then the code tries to undo any open transaction before it
            ' releases the adapter and connection.
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Try
                ' A rollback is tried only if the connection is still open. The @@TRANCOUNT check
                ' skips it when no transaction is active, and the empty Catch keeps a failed
                ' rollback from stopping the cleanup below.
                If daLabel.InsertCommand IsNot Nothing AndAlso daLabel.InsertCommand.Connection IsNot Nothing AndAlso daLabel.InsertCommand.Connection.State = ConnectionState.Open Then
                    daLabel.InsertCommand.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK"
                    daLabel.InsertCommand.ExecuteNonQuery()
                End If
            Catch
            End Try
            daLabel.Dispose()
            DBAccess.CloseDB()
            sbSQL = Nothing
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Runs only when the lookup returned no rows. Each default row uses its key as its own label,
    ''' so the user starts from the raw key names. Screen codes not listed add nothing, which leaves
    ''' the grid empty, and Accept then saves nothing.
    ''' </summary>
    Private Sub AddDefaultLabels()
        Dim _drow As DataRow
        Select Case strScreenCode
            Case SCREEN_INVENTORY_REVALUATION
                For i As Integer = 1 To 3
                    _drow = dsLabelTable.Tables(0).NewRow
                    _drow("KEY_NAME") = "VAT" & CStr(i)
                    _drow("Value") = "VAT" & CStr(i)
                    dsLabelTable.Tables(0).Rows.Add(_drow)
                Next
            ' Six default keys for this screen, added in the order the grid will show them.
            Case SCREEN_INVENTORY_REVALUATION1
                _drow = dsLabelTable.Tables(0).NewRow
                _drow("KEY_NAME") = "NormPrice"
                _drow("Value") = "NormPrice"
                dsLabelTable.Tables(0).Rows.Add(_drow)

                _drow = dsLabelTable.Tables(0).NewRow
                _drow("KEY_NAME") = "RefPrice"
                _drow("Value") = "RefPrice"
                dsLabelTable.Tables(0).Rows.Add(_drow)

                _drow = dsLabelTable.Tables(0).NewRow
                _drow("KEY_NAME") = "RefPriceCashbuy"
                _drow("Value") = "RefPriceCashbuy"
                dsLabelTable.Tables(0).Rows.Add(_drow)

                _drow = dsLabelTable.Tables(0).NewRow
                _drow("KEY_NAME") = "RefNormPrice"
                _drow("Value") = "RefNormPrice"
                dsLabelTable.Tables(0).Rows.Add(_drow)

                _drow = dsLabelTable.Tables(0).NewRow
                _drow("KEY_NAME") = "ProjRate"
                _drow("Value") = "ProjRate"
                dsLabelTable.Tables(0).Rows.Add(_drow)

                _drow = dsLabelTable.Tables(0).NewRow
                _drow("KEY_NAME") = "IBQty"
                _drow("Value") = "IBQty"
                dsLabelTable.Tables(0).Rows.Add(_drow)


        End Select
    End Sub

#End Region

#Region "Private Sub"

    ''' <summary>
    ''' Applies skin and tooltips, restores the form layout and localization, then loads and binds
    ''' the label data.
    ''' </summary>
    Private Sub XtraFrmEditColumnName_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim blnLayoutLoaded As Boolean
        Dim dvwView As DataView
        Dim dvwmngr As DataViewManager
        Call Common.ApplyDefaultSkin(Me)
        If My.Settings.language <> PROFILE_LANG_ENG Then
            Me.sbCustomization.ToolTip = My.Resources.Resources.String_COM_cmdShowCustForm_ToolTip
            Me.sbCustomization.ToolTipTitle = My.Resources.Resources.String_COM_Show_ToolTipTitle
        End If

        Call Common.ApplyDefaultSkinGridView(Me.GridViewChgGridColumnName, Me.GridControlChangeGridColumnName, False, False)

        ' The result says whether a saved layout was restored, and that decides which localization
        ' mode is used below.
        blnLayoutLoaded = LoadAP(Me.LayoutControl, SCREEN_LABEL_SETTING, LoginUser.UserID, CompanyCode)

        ' The padding upgrade runs only while the setting is False. It is reset to False below
        ' whenever no saved layout loads, so padding is applied again on the next load.
        If My.Settings.UpgFrmEditColumnNamePad = False Then
            Call clsUpgradePadding.UpgradePad(Me.LayoutControl, PaddingSize)
            My.Settings.UpgFrmEditColumnNamePad = True
        End If

        If blnLayoutLoaded Then
            Dim objLocalization As New clsChronosLocalization(Me, True)
            objLocalization.Localize()
        Else
            If My.Settings.UpgFrmEditColumnNamePad Then
                My.Settings.UpgFrmEditColumnNamePad = False
            End If
            Dim objDefaultLocalization As New clsChronosLocalization(Me, False)
            objDefaultLocalization.Localize()
        End If

        ' This empty DataSet is replaced at once by the lookup result.
        dsLabelTable = New DataSet
        dsLabelTable = Common.LookupColumnLabelSetting(DBAccess, CompanyCode, LoginUser.UserID, strScreenCode)
        If Not dsLabelTable Is Nothing Then
            ' If the lookup returned no tables, the grid is left unbound and Accept then returns
            ' False.
            If dsLabelTable.Tables.Count = 0 Then
                Exit Sub
            End If
            If dsLabelTable.Tables(0).Rows.Count = 0 Then
                Call AddDefaultLabels()
            End If
            ' Binding through a DataView makes grid edits write back to the rows of dsLabelTable's
            ' first table.
            dvwmngr = New DataViewManager(dsLabelTable)
            dvwView = dvwmngr.[CreateDataView](dsLabelTable.Tables(0))
            Me.GridControlChangeGridColumnName.DataSource = dvwView
            GridViewChgGridColumnName.OptionsView.ColumnAutoWidth = False
            Me.GridViewChgGridColumnName.Columns("KEY_NAME").Caption = objLocalizeText.GetLocalizeText("KEY_NAME")
            Me.GridViewChgGridColumnName.Columns("Value").Caption = objLocalizeText.GetLocalizeText("Value")

            ' The saved grid settings are loaded after the captions are set, and the editing rules
            ' are applied afterwards. The columns are found by name, so each lookup is checked for
            ' Nothing.
            Call LoadGV(Me.GridViewChgGridColumnName, strScreenCode, LoginUser.UserID, CompanyCode)
            Call LoadGVLayout(Me.GridViewChgGridColumnName, strScreenCode, LoginUser.UserID, CompanyCode)

            If Not Me.GridViewChgGridColumnName.Columns("KEY_NAME") Is Nothing Then
                Me.GridViewChgGridColumnName.Columns("KEY_NAME").OptionsColumn.AllowEdit = False
            End If
            If Not Me.GridViewChgGridColumnName.Columns("Value") Is Nothing Then
                Me.GridViewChgGridColumnName.Columns("Value").AppearanceCell.BackColor = Color.LightYellow
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Load: the grid layout is keyed by the edited screen's code, and the form layout by
    ''' the label-setting screen code.
    ''' </summary>
    Private Sub XtraFrmEditColumnName_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call SaveGVLayout(Me.GridViewChgGridColumnName, strScreenCode, LoginUser.UserID, CompanyCode)
        Call SaveAP(Me.LayoutControl, SCREEN_LABEL_SETTING, LoginUser.UserID, CompanyCode)
    End Sub

    Private Sub XtraFrmEditColumnName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key, which takes the same path as the Cancel button.
        If e.KeyChar = Chr(27) Then
            Call cmdCancel_Click(sender, e)
        End If
    End Sub

    Private Sub sbCustomization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbCustomization.Click
        Me.LayoutControl.ShowCustomizationForm()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        dsLabelTable = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form stays open with the user's edits when the save returns False, which includes an
    ''' empty grid and a caught error.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        If SaveLabelSetting() = False Then
            Exit Sub
        End If
        Me.Close()
    End Sub

#End Region

End Class
