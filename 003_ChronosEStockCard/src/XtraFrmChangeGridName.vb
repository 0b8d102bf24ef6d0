Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Partial Public Class XtraFrmChangeGridName
    Private gView As DevExpress.XtraGrid.Views.Grid.GridView
    Private objTable As New DataSet
    Private localize As LocalizeText = New LocalizeText()

    Public Property LabelTable() As DataSet
    Public Property TableName() As String
    Public Property FixedLabelName() As ArrayList
    Public Property ModifiedGrid() As DevExpress.XtraGrid.Views.Grid.GridView
        Get
            Return gView
        End Get
        Set(ByVal value As DevExpress.XtraGrid.Views.Grid.GridView)
            gView = value
        End Set
    End Property

    Private Sub sbCustomization_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbCustomization.Click
        LayoutControl.ShowCustomizationForm()
    End Sub

    Private Sub XtraFrmChangeGridName_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' SaveGridConfiguration Gridview and Layout.
        SaveGridConfiguration(GridViewChgGridColumnName, TableName, CurrentUser.UserID, PrefixPriFlt)
        XtraFormLayoutSave(LayoutControl, "LayoutControl", CurrentUser.UserID, PrefixPriFlt)
    End Sub

    Private Sub XtraFrmChangeGridName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim hasUserConfig As Boolean
        ApplyDefaultSkin(Me)
        'display translated tooltip
        If My.Settings.language <> "en" Then
            sbCustomization.ToolTip = My.Resources.String_COM_cmdShowCustForm_ToolTip
            sbCustomization.ToolTipTitle = My.Resources.String_COM_Show_ToolTipTitle
        End If
        SetButtonFocusStyle(LayoutControl)
        ApplyDefaultSkinGridView(GridViewChgGridColumnName, GridControlChangeGridColumnName, False, False)
        hasUserConfig = XtraFormLayoutRestore(LayoutControl, "LayoutControl", CurrentUser.UserID, PrefixPriFlt)
        If My.Settings.UpgFrmChangeGridNamePad = False Then
            clsUpgradePadding.UpgradePad(LayoutControl, LayoutPadding)
            My.Settings.UpgFrmChangeGridNamePad = True
        End If

        If hasUserConfig Then
            Dim t2 As New clsChronosLocalization(Me, True)
            t2.Localize()
        Else
            If My.Settings.UpgFrmChangeGridNamePad Then My.Settings.UpgFrmChangeGridNamePad = False
            Dim t3 As New clsChronosLocalization(Me, False)
            t3.Localize()
        End If
        InitializeForm()

        objTable.Tables.Clear()
        objTable.Tables.Add("LabelName")
        objTable.Tables("LabelName").Columns.Add("FieldName")
        objTable.Tables("LabelName").Columns.Add("FieldName_Origin")
        objTable.Tables("LabelName").Columns.Add("NewCaption")
        Dim myManager As DataViewManager = New DataViewManager(objTable)
        Dim myview As DataView
        myview = myManager.CreateDataView(objTable.Tables("LabelName"))
        GridControlChangeGridColumnName.DataSource = myview
        myview.AllowNew = False
        myview.AllowDelete = False

        SetGrid(GridViewChgGridColumnName, TableName, CurrentUser.UserID, PrefixPriFlt)
        GridViewChgGridColumnName.Columns(0).Visible = False
        UpdateGridConfiguration(GridViewChgGridColumnName, TableName, CurrentUser.UserID, PrefixPriFlt)

        objTable.Tables("LabelName").AcceptChanges()
        Me.GridViewChgGridColumnName.ViewCaption = "Change Column Name"
        GridViewChgGridColumnName.Columns(0).Caption = "Field Name"
        GridViewChgGridColumnName.Columns(0).OptionsColumn.AllowEdit = False
        GridViewChgGridColumnName.Columns(1).Caption = "Column Name"
        GridViewChgGridColumnName.Columns(1).OptionsColumn.AllowEdit = False
        GridViewChgGridColumnName.Columns(1).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Dim row As DataRow
        Dim gsColumn As DevExpress.XtraGrid.Columns.GridColumn

        If FixedLabelName Is Nothing Then
            For Each gsColumn In gView.Columns
                row = objTable.Tables("LabelName").NewRow()
                row("FieldName") = gsColumn.FieldName
                row("FieldName_Origin") = gsColumn.Caption
                row("NewCaption") = String.Empty
                objTable.Tables("LabelName").Rows.Add(row)
            Next gsColumn
            objTable.Tables("LabelName").AcceptChanges()
        Else
            For Each gsColumn In gView.Columns
                If Not FixedLabelName.Contains(gsColumn.FieldName) Then
                    row = objTable.Tables("LabelName").NewRow()
                    row("FieldName") = gsColumn.FieldName
                    row("FieldName_Origin") = gsColumn.Caption
                    row("NewCaption") = String.Empty
                    objTable.Tables("LabelName").Rows.Add(row)
                End If
            Next gsColumn

            objTable.Tables("LabelName").AcceptChanges()
        End If

    End Sub

    Private Sub InitializeForm()

        If TableName = "purchase" Then
            Me.Text = My.Resources.String_FrmChangeGridName_purchase_Text
        ElseIf TableName = "selling" Then
            Me.Text = My.Resources.String_FrmChangeGridName_selling_Text
        End If
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAccept.Click
        Dim strResult As String
        DBECON.OpenDB()
        strResult = SaveLabelName()
        DBECON.CloseDB()
        GridColumnNameModified()
        Me.Close()
    End Sub

    Private Sub GridColumnNameModified()
        Dim row As DataRow
        Dim cln As DevExpress.XtraGrid.Columns.GridColumn

        'check row modify changes
        If objTable.Tables("LabelName").GetChanges(DataRowState.Modified) Is Nothing _
        OrElse objTable.Tables("LabelName").GetChanges(DataRowState.Modified).Rows.Count <= 0 Then
            Exit Sub
        End If

        For Each row In objTable.Tables("LabelName").Rows
            For Each cln In gView.Columns
                If row("FieldName").ToString = cln.FieldName Then
                    If row("NewCaption").ToString.Trim <> String.Empty Then
                        cln.Caption = row("NewCaption").ToString
                    End If
                End If
            Next cln
        Next row
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Function SaveLabelName() As String
        Dim label As DataRow

        'check row modify changes
        If objTable.Tables("LabelName").GetChanges(DataRowState.Modified) Is Nothing _
        OrElse objTable.Tables("LabelName").GetChanges(DataRowState.Modified).Rows.Count <= 0 Then
            Return "Exit function."
        End If
        Dim cmd As New System.Data.SqlClient.SqlDataAdapter
        Dim sbLanguage, sbUpdateLabel, SbRow As New System.Text.StringBuilder
        Dim rowid As Integer
        Dim newRowid As Integer
        Dim ReturnID As Integer

        'beging transaction
        cmd.InsertCommand = New System.Data.SqlClient.SqlCommand
        cmd.InsertCommand.Connection = DBECON.DBConnection
        cmd.InsertCommand.CommandType = CommandType.Text
        cmd.InsertCommand.CommandText = "Begin Tran"
        cmd.InsertCommand.ExecuteNonQuery()

        If LabelTable.Tables(0).Rows.Count = 0 Then
            rowid = 0
            Dim rowLanguage As DataRow = LabelTable.Tables(0).NewRow()

            If TableName = "purchase" Then
                sbLanguage.Append("INSERT INTO puchase_label(")
            Else
                sbLanguage.Append("INSERT INTO selling_label(")
            End If

            SbRow.Append("VALUES(")
            For Each label In objTable.Tables("LabelName").Rows
                If rowid <> 0 Then
                    sbLanguage.Append(", ")
                    SbRow.Append(", ")
                End If
                If label("NewCaption").ToString.Trim <> String.Empty Then
                    sbLanguage.Append(label("FieldName").ToString())
                    sbLanguage.Append("_caption")
                    SbRow.Append("@p" & rowid)
                    cmd.InsertCommand.Parameters.AddWithValue("@p" & rowid, label("NewCaption").ToString.Trim)
                Else
                    sbLanguage.Append(label("FieldName").ToString())
                    sbLanguage.Append("_caption")
                    SbRow.Append("@p" & rowid)
                    cmd.InsertCommand.Parameters.AddWithValue("@p" & rowid, label("FieldName_Origin").ToString.Trim)
                End If
                rowid += 1
            Next label
            sbLanguage.Append(")")
            SbRow.Append(", " & PrefixPriFlt & ")")
            sbLanguage.Append(SbRow.ToString())
        Else
            If TableName = "purchase" Then
                sbUpdateLabel.Append("UPDATE puchase_label SET ")
            ElseIf TableName = "selling" Then
                sbUpdateLabel.Append("UPDATE selling_label SET ")
            End If

            newRowid = 0
            For Each label In objTable.Tables("LabelName").Rows
                If newRowid <> 0 Then sbUpdateLabel.Append(", ")

                If label("NewCaption").ToString.Trim <> String.Empty Then
                    sbUpdateLabel.Append(label("FieldName").ToString())
                    sbUpdateLabel.Append(" = ")
                    sbUpdateLabel.Append("@p" & newRowid)
                    cmd.InsertCommand.Parameters.AddWithValue("@p" & newRowid, label("NewCaption").ToString.Trim)

                Else

                    sbUpdateLabel.Append(label("FieldName").ToString())
                    sbUpdateLabel.Append(" = ")
                    sbUpdateLabel.Append("@p" & newRowid)
                    cmd.InsertCommand.Parameters.AddWithValue("@p" & newRowid, label("FieldName_Origin").ToString.Trim)

                End If

                newRowid += 1
            Next label

            If TableName = "purchase" Then
                sbUpdateLabel.Append(" WHERE PUR_Labeldefault_ID = " & PrefixPriFlt & "")
            ElseIf TableName = "selling" Then
                sbUpdateLabel.Append(" WHERE SEL_Labeldefault_ID = " & PrefixPriFlt & "")
            End If

        End If
        'do not edit any default language
        If sbLanguage.ToString.Trim <> String.Empty Then
            cmd.InsertCommand.CommandText = sbLanguage.ToString().Trim
            ReturnID = cmd.InsertCommand.ExecuteNonQuery()
            cmd.InsertCommand.Parameters.Clear()

            If ReturnID = -1 Then
                'rollback transaction
                cmd.InsertCommand.CommandText = "Rollback Tran"
                cmd.InsertCommand.ExecuteNonQuery()
                Return ""
            Else
                'commit transaction
                cmd.InsertCommand.CommandText = "Commit Tran"
                cmd.InsertCommand.ExecuteNonQuery()
                Return "OK"
            End If
        ElseIf sbUpdateLabel.ToString.Trim <> String.Empty Then
            cmd.InsertCommand.CommandText = sbUpdateLabel.ToString()
            ReturnID = cmd.InsertCommand.ExecuteNonQuery()
            cmd.InsertCommand.Parameters.Clear()

            If ReturnID = -1 Then
                'rollback transaction
                cmd.InsertCommand.CommandText = "Rollback Tran"
                cmd.InsertCommand.ExecuteNonQuery()
                Return ""
            Else
                'commit transaction
                cmd.InsertCommand.CommandText = "Commit Tran"
                cmd.InsertCommand.ExecuteNonQuery()
                Return "OK"
            End If
        Else
            'commit transaction
            cmd.InsertCommand.CommandText = "Commit Tran"
            cmd.InsertCommand.ExecuteNonQuery()
            Return "Commit"
        End If
    End Function

End Class
