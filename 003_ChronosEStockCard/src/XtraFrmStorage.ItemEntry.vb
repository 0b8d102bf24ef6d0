' Handles item entry on a stock-receiving form, from choosing an item to adding it to the list and
' choosing a location. Validating the item lookup fills in the default unit, packing, expiry and
' received dates, base unit and picture, then moves focus to the quantity box. Enter in the
' quantity box adds the entry through AddToList and clears the inputs only when that succeeds.
' Each lookup query opens the shared _session.dblocalMSSQL connection, reads one value and closes
' it again, filtered by intDefaultSiteID. UseRequiredLookupEdit returns -1 to block an action and
' 0 to allow it.
Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Location passed to OpenLocationMap by cmdSelectLoc_Click; as an Integer field it is 0 until
    ''' assigned.
    ''' </summary>
    Private intLocationID As Integer

    Private Sub InitializeFormSettings()
        Me.CreateRuntimeCustomizeControl()

        ' The runtime controls are created first, then the customized layout's visibility for the
        ' current user and site decides which localization mode runs (False when hidden, True when
        ' shown).
        If Chk4CustomizeControlVisibility(Me.LayoutControlINCustom, IDConst.fLayoutCtrl_IN, oCurrentUser.UserID, intDefaultSiteID) = False Then
            Dim clsLocalize As New clsChronosLocalization(Me, False)
            clsLocalize.Localize()
        Else
            ' The setting is written only when it is True, so a False value is left alone.
            If My.Settings.UpgINPad Then My.Settings.UpgINPad = False
            Dim clsLocalize As New clsChronosLocalization(Me, True)
            clsLocalize.Localize()
        End If
        ' The location map is sized to the whole primary screen, not to this form.
        Me.LocationMap.Size = New Size(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing goes through frmMain's tab close-button handler with this form as sender, rather
        ' than closing the form directly.
        frmMain.XtraTabControlMain_CloseButtonClick(Me, e)
    End Sub

    Private Sub ItemLookupEdit_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemLookupEdit.EditValueChanged
        ' The picture is reloaded here only when a previous non-blank value is being replaced; a
        ' first selection, where OldEditValue is Nothing or blank, gets its picture from the
        ' Validated handler instead.
        If (Me.ItemLookupEdit.OldEditValue IsNot Nothing) AndAlso (Me.ItemLookupEdit.OldEditValue.ToString.Trim <> String.Empty) AndAlso (Me.ItemLookupEdit.EditValue IsNot Nothing) Then
            If Me.ItemLookupEdit.OldEditValue.Equals(Me.ItemLookupEdit.EditValue) = False Then
                OperationCommon.LoadPictureIntoBox(Me.PicItem, Me.ItemLookupEdit.EditValue.ToString, intDefaultSiteID, _session.dblocalMSSQL, "NoPic")
            End If
        End If
    End Sub

    Private Sub ItemLookupEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemLookupEdit.KeyPress
        ' Turning Enter into Tab moves focus away, which lets the Validated handler fill in the
        ' item defaults.
        If e.KeyChar = Chr(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ItemLookupEdit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemLookupEdit.Validated
        If Me.ItemLookupEdit.EditValue IsNot Nothing Then
            If Me.ItemLookupEdit.EditValue.ToString <> String.Empty Then
                ' Order: unit and packing defaults, then dates, base unit and picture, and finally
                ' focus moves to quantity so the user can type it next.
                SetDefaultItemUOMAndLookup()
                SetDefaultItemPackingAndLookup()
                SetDefaultExpiryDate(Me.ItemLookupEdit.EditValue.ToString, intDefaultSiteID)
                SetItemBaseUOM(Me.ItemLookupEdit.Text, intDefaultSiteID)
                OperationCommon.LoadPictureIntoBox(Me.PicItem, Me.ItemLookupEdit.EditValue.ToString.Trim, intDefaultSiteID, _session.dblocalMSSQL, "NoPic")
                Me.TxtQty.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the item's expiry months for the site. A NULL column becomes 0 through ISNULL, so the
    ''' expiry is today. A missing row gives 100 months. The custom date fields are set from that
    ''' value when they exist.
    ''' </summary>
    Private Sub SetDefaultExpiryDate(ByVal strItemCode As String, ByVal intSiteID As Integer)
        Dim Cmd As New SqlClient.SqlCommand
        Dim intDefaultExpiryMonth As Integer
        ' The shared connection is opened for this single query and closed after the reader and
        ' command are released.
        _session.dblocalMSSQL.OpenDB()
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = _session.dblocalMSSQL.DBConnection
        With Cmd
            .CommandText = "SELECT DISTINCT ISNULL(mstSetup_ItemMaster.ExpiryMonth,0) FROM mstSetup_ItemMaster WHERE mstSetup_ItemMaster.ItemCode = @ItemCode And mstSetup_ItemMaster.SiteID = @SiteID"
            .Parameters.AddWithValue("@ItemCode", strItemCode.Trim)
            .Parameters.AddWithValue("@SiteID", intSiteID)
            Dim dr As SqlClient.SqlDataReader = Cmd.ExecuteReader
            dr.Read()
            ' The result of Read is ignored; HasRows tells whether any row came back. Because of
            ' ISNULL, the else branch is reached only when no row matched.
            If dr.HasRows = True AndAlso dr.IsDBNull(0) = False Then
                intDefaultExpiryMonth = dr.GetInt32(0)
            Else
                intDefaultExpiryMonth = 100
            End If
            dr.Close()
            dr = Nothing
        End With
        Cmd.Dispose()
        _session.dblocalMSSQL.CloseDB()

        ' The date controls exist only if the customized layout contains them, so each is looked
        ' up by name before use.
        If Me.LayoutControlINCustom.GetControlByName("Expiry Date") IsNot Nothing Then
            ' DateInterval.Month adds the number as months. For example, 12 on 1 March gives 1 March
            ' of the next year, and 100 from a missing row gives a date 100 months away.
            CType(Me.LayoutControlINCustom.GetControlByName("Expiry Date"), DevExpress.XtraEditors.DateEdit).EditValue = DateAdd(DateInterval.Month, intDefaultExpiryMonth, Today)
            ' The date validation handler is called directly with Nothing as EventArgs, so it runs
            ' as if the user had left the field.
            dtExpiryDate_Validated(TryCast(Me.LayoutControlINCustom.GetControlByName("dtReceivedDate"), DevExpress.XtraEditors.DateEdit), Nothing)
        End If
        If Me.LayoutControlINCustom.GetControlByName("Received Date") IsNot Nothing Then
            CType(Me.LayoutControlINCustom.GetControlByName("Received Date"), DevExpress.XtraEditors.DateEdit).EditValue = Today
            dtExpiryDate_Validated(TryCast(Me.LayoutControlINCustom.GetControlByName("Received Date"), DevExpress.XtraEditors.DateEdit), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Reads the item's base unit for the site into txtBasedUOM. A missing row or NULL value writes
    ''' an empty string, so a previous item's unit is cleared rather than kept.
    ''' </summary>
    Private Sub SetItemBaseUOM(ByVal strItemCode As String, ByVal intSiteID As Integer)
        Dim Cmd As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim strDefaultUOM As String = String.Empty
        _session.dblocalMSSQL.OpenDB()
        Cmd.CommandType = CommandType.Text
        Cmd.Connection = _session.dblocalMSSQL.DBConnection
        With Cmd
            .CommandText = "SELECT DISTINCT mstItem.Base_UOM FROM mstItem WHERE mstItem.ItemCode = @ItemCode And mstItem.SiteID = @SiteID"
            .Parameters.AddWithValue("@ItemCode", strItemCode.Trim)
            .Parameters.AddWithValue("@SiteID", intSiteID)

            dr = Cmd.ExecuteReader
            dr.Read()
            If dr.HasRows = True AndAlso dr.IsDBNull(0) = False Then
                strDefaultUOM = dr.GetString(0)
            Else
                strDefaultUOM = String.Empty
            End If
            dr.Close()
            dr = Nothing
        End With
        Cmd.Dispose()
        _session.dblocalMSSQL.CloseDB()

        Me.txtBasedUOM.Text = strDefaultUOM
    End Sub

    Private Sub cmdMultipleItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultipleItem.Click
        PerformMultipleItemScaning()

        ' Defaults are set only if scanning left a non-blank item in the lookup.
        If (Me.ItemLookupEdit.EditValue IsNot Nothing) AndAlso (Me.ItemLookupEdit.EditValue.ToString.Trim <> String.Empty) Then
            SetDefaultItemUOMAndLookup()
            SetDefaultItemPackingAndLookup()
            Me.TxtQty.Focus()
        End If
    End Sub

    Private Sub cmdMultipleItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdMultipleItem.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Unlike the click handler, Enter runs the default setters without checking the lookup
            ' value.
            PerformMultipleItemScaning()
            SetDefaultItemUOMAndLookup()
            SetDefaultItemPackingAndLookup()
            Me.TxtQty.Focus()
        End If
    End Sub

    Private Sub TxtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtQty.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' A negative result from AddToList leaves the inputs as typed so the user can correct
            ' them; only a successful add clears the current text box.
            If AddToList() < 0 Then Exit Sub
            AutoClearCurrentTextBox()
        End If
    End Sub

    Private Sub cmdSelectLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectLoc.Click
        ' The location map opens only when UpdateItems returns zero or more.
        If UpdateItems() < 0 Then Exit Sub
        OpenLocationMap(Me.intLocationID)
    End Sub

    Private Sub cmdAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgain.Click
        ClearScreen()

        ' After clearing, focus goes to the enabled layout child at that fixed client position; if
        ' none is there, Tab moves focus on instead.
        If Me.LayoutControlINCustom.GetChildAtPoint(New Point(149, 34), GetChildAtPointSkip.Disabled) IsNot Nothing Then
            Me.LayoutControlINCustom.GetChildAtPoint(New Point(149, 34), GetChildAtPointSkip.Disabled).Focus()
        Else
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 in these cases: no data, no table, no rows, no ComboBoxEdit or LookUp fields, or
    ''' the user answers Yes. Answering No shows hints on the visible mandatory fields and returns
    ''' -1. The ByRef arguments are never reassigned.
    ''' </summary>
    Private Function UseRequiredLookupEdit(ByRef dsCustomizedField As DataSet, ByRef oLayoutCtrl As DevExpress.XtraLayout.LayoutControl) As Integer
        Dim i As Integer = 0
        If dsCustomizedField Is Nothing OrElse dsCustomizedField.Tables.Count = 0 OrElse dsCustomizedField.Tables(0).Rows.Count = 0 Then Return 0
        ' DataTable.Select keeps only the rows whose ControlTypeID is ComboBoxEdit or LookUp.
        Dim drCustomizedField As DataRow() = dsCustomizedField.Tables(0).Select("ControlTypeID = 'ComboBoxEdit' Or ControlTypeID = 'LookUp'")
        ' AndAlso shows the warning only when such fields exist. Button2 makes No the default
        ' answer, so pressing Enter leads to the -1 path.
        If drCustomizedField.Length > 0 AndAlso DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_ALLOWED_COMPULSARY_PASS, My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            For Each oDataRow As DataRow In drCustomizedField
                ' Fields in the layout's hidden items get no hint.
                If oLayoutCtrl.HiddenItems.FindByName(oDataRow("ControlName").ToString) Is Nothing Then
                    ' Only "Y" produces a hint, and it does so whatever the field currently holds;
                    ' any other value is passed over.
                    Select Case oDataRow("IsMandatoryField").ToString
                        Case "Y"
                            If oDataRow("ControlTypeID").ToString = "ComboBoxEdit" Then
                                ' TryCast passes Nothing to ShowHint if the named control is
                                ' missing or of another type.
                                Dim toolTipController1 As New DevExpress.Utils.ToolTipController()
                                'Set up the ToolTipController's properties. 
                                'This will set the ToolTip's appearance. 
                                toolTipController1.Rounded = True
                                'Show a ToolTip. 
                                toolTipController1.ShowHint(My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, TryCast(oLayoutCtrl.GetControlByName(oDataRow("ControlName").ToString), DevExpress.XtraEditors.ComboBoxEdit), DevExpress.Utils.ToolTipLocation.LeftBottom)
                            ElseIf oDataRow("ControlTypeID").ToString = "LookUp" Then
                                Dim toolTipController1 As New DevExpress.Utils.ToolTipController()
                                'Set up the ToolTipController's properties. 
                                'This will set the ToolTip's appearance. 
                                toolTipController1.Rounded = True
                                'Show a ToolTip. 
                                toolTipController1.ShowHint(My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, TryCast(oLayoutCtrl.GetControlByName(oDataRow("ControlName").ToString), DevExpress.XtraEditors.LookUpEdit), DevExpress.Utils.ToolTipLocation.LeftBottom)
                            Else
                                Dim toolTipController1 As New DevExpress.Utils.ToolTipController()
                                'Set up the ToolTipController's properties. 
                                'This will set the ToolTip's appearance. 
                                toolTipController1.Rounded = True
                                'Show a ToolTip. 
                                toolTipController1.ShowHint(My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, TryCast(oLayoutCtrl.GetControlByName(oDataRow("ControlName").ToString), DevExpress.XtraEditors.TextEdit), DevExpress.Utils.ToolTipLocation.LeftBottom)
                            End If
                    End Select
                End If
            Next
            ' -1 is returned after a No answer even if no row was marked mandatory.
            Return -1
        End If
        drCustomizedField = Nothing
        Return 0
    End Function
End Class
