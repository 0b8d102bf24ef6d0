' Validates each editor on the retrieve form after it loses focus and turns the entered values
' into search-criteria state. Editor_Validated branches on the exact runtime type of the sender.
' It warns about empty compulsory fields using dsFieldSettings and usually forwards the value to
' SetLookupFieldValue. Serial-number text builds filter strings in m_AdvanceSearchCriteria
' instead, and UpdateSearchStatus clears m_SearchOK once the item, location, serial and
' stock-table filters are all empty. AddNewComboBoxItem must run before a combo value is
' forwarded, because its refusals blank that value, while CheckRequiredFieldsFilled is a separate
' form-wide check that shows hints beside empty required fields.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Helpers
Imports System.Text
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.Data
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils

Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form Variables Declaration"
    ''' <summary>
    ''' Field-setting rows read by every compulsory-field check and, in the description-to-code
    ''' case, updated in place. Editor_Validated reads its Tables collection without a Nothing test,
    ''' so it must be assigned before any editor validates.
    ''' </summary>
    Dim dsFieldSettings As System.Data.DataSet


#End Region

    ''' <summary>
    ''' Shared Validated handler; c is the sending control. When the user answers No to a
    ''' compulsory-field question, the control is refocused and the handler exits, so the empty
    ''' value never reaches SetLookupFieldValue. A Yes answer lets the blank through.
    ''' </summary>
    Private Sub Editor_Validated(ByVal c As Object, ByVal e As EventArgs)

        ' These tests must stay exact type comparisons. In DevExpress, ButtonEdit and the editors
        ' built on it inherit TextEdit, and DateEdit, LookUpEdit and ComboBoxEdit inherit
        ' ButtonEdit. A TypeOf test would send them all into the first matching branch.
        If c.GetType = GetType(TextEdit) Then

            ' Whitespace-only text counts as empty and takes the compulsory-field path below.
            If CType(c, TextEdit).Text.Trim <> String.Empty Then

                Select Case CType(c, TextEdit).Name
                    ' Serial-number case. An ill-formed entry shows an error, refocuses and exits
                    ' before any filter, picture or lookup value changes.
                    Case Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765176)

                        'Serial numbers validations
                        If IsSerialNoWellFormed(CType(c, TextEdit).Text.Trim()) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_INVALID_SERIAL_NO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            CType(c, TextEdit).Focus()
                            Exit Sub
                        End If

                        ' Split uses every character of the looked-up separator string as a
                        ' delimiter. Text containing none of them yields a one-element array
                        ' (Length 1); two serials joined by one separator yield Length 2 and skip
                        ' the picture load.
                        Dim strArraySerialNo As String() = CType(c, TextEdit).Text.Trim.Split(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765198).ToCharArray())

                        If strArraySerialNo.Length <= 1 Then
                            ' Only a single serial loads the item picture and turns multi-scan
                            ' mode off. Multiple serials leave both the picture box and
                            ' m_SerialScanMode as they were.
                            OperationCommon.LoadPictureIntoBox(PicItem, CType(c, TextEdit).Text.Trim, f.CompanyID, f.DBConnection, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765204))
                            Call ClearMultiScanControl()
                            m_SerialScanMode = False
                        End If

                        ' Marks the search runnable and rebuilds both serial filters from new
                        ' StringBuilders, so earlier serial text never accumulates.
                        m_AdvanceSearchCriteria.m_SearchOK = True
                        m_AdvanceSearchCriteria.m_strSerialNoFilter = New StringBuilder
                        ' The SQL filter wraps the escaped text between two fixed fragments, while
                        ' the display filter keeps the raw text. Both use the untrimmed Text,
                        ' unlike the validation and split above.
                        m_AdvanceSearchCriteria.m_strSerialNoFilter.Append(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765220) & f.EscapeSqlString(CType(c, TextEdit).Text) & Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765226))
                        m_AdvanceSearchCriteria.m_strDisplaySerialNoFilter = New StringBuilder
                        m_AdvanceSearchCriteria.m_strDisplaySerialNoFilter.Append(CType(c, TextEdit).Text)
                        ' Leaves before the shared SetLookupFieldValue call below, so the serial field is
                        ' never passed to SetLookupFieldValue while it has text.
                        Exit Sub

                    ' Two editor names share this case. Each rewrites one field-setting row from a
                    ' code looked up by description and then mirrors that code into a lookup
                    ' editor on LayoutControlOUTCustom.
                    Case Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765232), Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765254)
                        'change description to code
                        If dsFieldSettings.Tables.Count > 0 Then
                            If dsFieldSettings.Tables(0).Rows.Count > 0 Then
                                Dim drFU As DataRow

                                ' Only the first non-deleted row meeting both column conditions is
                                ' updated. Exit For ends the loop there whether or not the layout
                                ' editor exists.
                                For Each drFU In dsFieldSettings.Tables(0).Rows
                                    ' Deleted rows are skipped because reading their current
                                    ' values throws DeletedRowInaccessibleException.
                                    If drFU.RowState <> DataRowState.Deleted Then
                                        If drFU(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765286)).ToString.Trim = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765310) AndAlso _
                                        drFU(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765330)).ToString.Trim = String.Empty Then
                                            ' When no code is found, the row value is set to an
                                            ' empty string rather than keeping its old content.
                                            If Common.GetTxnTaskCodeFromDesc(f.DBConnection, f.CompanyID, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765344), True).Trim <> String.Empty Then
                                                drFU(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765398)) = Common.GetTxnTaskCodeFromDesc(f.DBConnection, f.CompanyID, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765412), True).Trim
                                            Else
                                                drFU(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765466)) = String.Empty
                                            End If
                                            ' If the named control is not on
                                            ' LayoutControlOUTCustom, the row update stands but no
                                            ' editor is refreshed.
                                            If LayoutControlOUTCustom.GetControlByName(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765480)) Is Nothing Then Exit For

                                            TryCast(LayoutControlOUTCustom.GetControlByName(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765500)), LookUpEdit).EditValue = drFU(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765520)).ToString()


                                            Exit For
                                        End If
                                    End If
                                Next
                            End If
                        End If

                End Select


                ' Every other non-empty text reaches here, including the two description cases
                ' after their row update. SetLookupFieldValue receives the untrimmed text and the
                ' Tag as a string.
                Call SetLookupFieldValue(CType(c, TextEdit).Name, CType(c, TextEdit).Text, CType(c, TextEdit).Tag.ToString())
            Else
                ' The question defaults to No (Button2), so pressing Enter refocuses the empty
                ' field instead of accepting it.
                If OperationCommon.IsFieldIsCompulsary(CType(c, TextEdit).Name, dsFieldSettings, CType(c, TextEdit).Tag.ToString()) Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_COMPULSARY_FIELD, My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        CType(c, TextEdit).Focus()
                        Exit Sub
                    End If
                End If

                Select Case CType(c, TextEdit).Name

                    ' Clearing the serial field empties both serial filters, so the
                    ' UpdateSearchStatus call below sees them blank.
                    Case Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765534)
                        m_AdvanceSearchCriteria.m_strSerialNoFilter = New StringBuilder
                        m_AdvanceSearchCriteria.m_strDisplaySerialNoFilter = New StringBuilder
                End Select

                ' May switch m_SearchOK off if this was the last non-empty filter.
                Call UpdateSearchStatus()
                Call SetLookupFieldValue(CType(c, TextEdit).Name, String.Empty, CType(c, TextEdit).Tag.ToString())
            End If

        ElseIf c.GetType = GetType(DateEdit) Then

            ' A set date is formatted with g_DateFormat, so SetLookupFieldValue always receives
            ' text rather than a DateTime.
            If CType(c, DateEdit).EditValue IsNot Nothing Then
                ' An empty date reaches SetLookupFieldValue as an empty string, not as a default
                ' DateTime.
                Call SetLookupFieldValue(CType(c, DateEdit).Name, Format(CType(c, DateEdit).DateTime, g_DateFormat), CType(c, DateEdit).Tag.ToString())
            Else
                If OperationCommon.IsFieldIsCompulsary(CType(c, DateEdit).Name, dsFieldSettings, CType(c, DateEdit).Tag.ToString()) Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_COMPULSARY_FIELD, My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        CType(c, DateEdit).Focus()
                        Exit Sub
                    End If
                End If
                Call SetLookupFieldValue(CType(c, DateEdit).Name, String.Empty, CType(c, DateEdit).Tag.ToString())
            End If

        ElseIf c.GetType = GetType(CheckEdit) Then

            ' A checked or unchecked value is forwarded as the raw EditValue object, not converted
            ' to text.
            If CType(c, CheckEdit).EditValue IsNot Nothing Then
                Call SetLookupFieldValue(CType(c, CheckEdit).Name, CType(c, CheckEdit).EditValue, CType(c, CheckEdit).Tag.ToString())
            Else
                If OperationCommon.IsFieldIsCompulsary(CType(c, CheckEdit).Name, dsFieldSettings, CType(c, CheckEdit).Tag.ToString()) Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_COMPULSARY_FIELD, My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        CType(c, CheckEdit).Focus()
                        Exit Sub
                    End If
                End If
                Call SetLookupFieldValue(CType(c, CheckEdit).Name, String.Empty, CType(c, CheckEdit).Tag.ToString())
            End If

        ElseIf c.GetType = GetType(SpinEdit) Then

            ' Spin values are passed without any compulsory-field check, so an empty spin value
            ' goes straight to SetLookupFieldValue.
            Call SetLookupFieldValue(CType(c, SpinEdit).Name, CType(c, SpinEdit).EditValue, CType(c, SpinEdit).Tag.ToString())

        ElseIf c.GetType = GetType(DevExpress.XtraEditors.LookUpEdit) Then

            ' Nothing and whitespace both count as empty. This question uses the QUES title and
            ' the default first button, Yes, unlike the TextEdit and DateEdit checks.
            If CType(c, DevExpress.XtraEditors.LookUpEdit).EditValue Is Nothing OrElse CType(c, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString.Trim = String.Empty Then
                If OperationCommon.IsFieldIsCompulsary(CType(c, DevExpress.XtraEditors.LookUpEdit).Name, dsFieldSettings, CType(c, DevExpress.XtraEditors.LookUpEdit).Tag.ToString()) Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_COMPULSARY_FIELD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        CType(c, DevExpress.XtraEditors.LookUpEdit).Focus()
                        Exit Sub
                    End If
                End If
            End If
            ' Forwards EditValue even when it is empty, and passes Tag as the object itself rather
            ' than Tag.ToString().
            Call SetLookupFieldValue(CType(c, DevExpress.XtraEditors.LookUpEdit).Name, CType(c, DevExpress.XtraEditors.LookUpEdit).EditValue, CType(c, DevExpress.XtraEditors.LookUpEdit).Tag)

        ElseIf c.GetType = GetType(DevExpress.XtraEditors.ButtonEdit) Then

            If CType(c, DevExpress.XtraEditors.ButtonEdit).Text.Trim = String.Empty Then
                If OperationCommon.IsFieldIsCompulsary(CType(c, DevExpress.XtraEditors.ButtonEdit).Name, dsFieldSettings, CType(c, DevExpress.XtraEditors.ButtonEdit).Tag.ToString()) Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_COMPULSARY_FIELD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        CType(c, DevExpress.XtraEditors.ButtonEdit).Focus()
                        Exit Sub
                    End If
                End If

                ' Clearing this editor's text empties both location filters before the status
                ' check below.
                m_AdvanceSearchCriteria.m_strLocationCodeFilter = New StringBuilder
                m_AdvanceSearchCriteria.m_strDisplayLocationCodeFilter = New StringBuilder
                Call SetLookupFieldValue(CType(c, DevExpress.XtraEditors.ButtonEdit).Name, String.Empty, CType(c, DevExpress.XtraEditors.ButtonEdit).Tag.ToString())
            Else
                Call SetLookupFieldValue(CType(c, DevExpress.XtraEditors.ButtonEdit).Name, CType(c, DevExpress.XtraEditors.ButtonEdit).Text, CType(c, DevExpress.XtraEditors.ButtonEdit).Tag.ToString())
            End If

            ' Runs for both empty and non-empty text, so a restored location does not turn
            ' m_SearchOK back on; only the serial case sets it.
            Call UpdateSearchStatus()

        ElseIf c.GetType = GetType(ComboBoxEdit) Then

            If CType(c, ComboBoxEdit).EditValue Is Nothing OrElse CType(c, ComboBoxEdit).EditValue.ToString.Trim = String.Empty Then
                ' Passes Nothing as the tag argument, unlike every other compulsory-field check in
                ' this handler.
                If OperationCommon.IsFieldIsCompulsary(CType(c, ComboBoxEdit).Name, dsFieldSettings, Nothing) Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_COMPULSARY_FIELD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                        CType(c, ComboBoxEdit).Focus()
                        Exit Sub
                    End If
                End If
            End If

            ' AddNewComboBoxItem may reset EditValue to empty. It must run before SetLookupFieldValue
            ' reads EditValue, so a refused or declined value reaches SetLookupFieldValue blank.
            If CType(c, ComboBoxEdit).EditValue IsNot Nothing AndAlso CType(c, ComboBoxEdit).EditValue.ToString.Trim <> String.Empty Then
                AddNewComboBoxItem(c)
            End If

            ' Convert.ToString turns a Nothing Tag into an empty string, so a combo without a Tag
            ' does not throw here.
            Call SetLookupFieldValue(CType(c, ComboBoxEdit).Name, CType(c, ComboBoxEdit).EditValue, Convert.ToString(CType(c, ComboBoxEdit).Tag))
        End If

    End Sub

    ''' <summary>
    ''' Returns -1 when rows match the fixed filter and the user answers No, after showing hints;
    ''' otherwise it returns 0, including for a Nothing or empty dataset. For example, two matching
    ''' visible rows and a No answer show up to two hints and return -1, while a Yes answer returns
    ''' 0 with no hints.
    ''' </summary>
    Private Function CheckRequiredFieldsFilled(ByRef dsnull As DataSet, ByRef lcFields As LayoutControl) As Integer
        Dim iReturn As Integer = 0

        If dsnull Is Nothing OrElse dsnull.Tables.Count = 0 OrElse dsnull.Tables(0).Rows.Count = 0 Then
            Return 0
        End If
        Dim dr As DataRow
        ' DataTable.Select applies the filter expression and returns the matching rows as an
        ' array, empty when none match.
        Dim drfill() As DataRow = dsnull.Tables(0).Select(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765556))
        If drfill.Length > 0 Then
            'VALIDATION FIELDS

            If DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765654), My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                ' A No answer shows a hint for each matching field; Yes skips the hints and falls
                ' through to return 0.
                For Each dr In drfill
                    ' Fields whose layout item is among HiddenItems get no hint, since they cannot
                    ' be seen.
                    If lcFields.HiddenItems.FindByName(dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765810)).ToString) Is Nothing Then
                        ' The Select Case has one case, so rows with any other value in this
                        ' column show no hint even though -1 is still returned.
                        Select Case dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765834)).ToString
                            Case Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765868)
                                ' A second column decides the cast for the hint target: one value
                                ' means ComboBoxEdit, another LookUpEdit, and anything else
                                ' TextEdit.
                                If dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765884)).ToString = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765908) Then
                                    ' A new ToolTipController is created for each hint, and the
                                    ' hint is anchored at the right top of the found control.
                                    Dim toolTip As New ToolTipController
                                    toolTip.Rounded = True
                                    toolTip.ShowHint(My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, TryCast(lcFields.GetControlByName(dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765930)).ToString), ComboBoxEdit), DevExpress.Utils.ToolTipLocation.RightTop)
                                ElseIf dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765954)).ToString = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765978) Then
                                    Dim toolTip As New ToolTipController
                                    toolTip.Rounded = True
                                    toolTip.ShowHint(My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, TryCast(lcFields.GetControlByName(dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(765998)).ToString), LookUpEdit), DevExpress.Utils.ToolTipLocation.RightTop)
                                Else
                                    Dim toolTip As New ToolTipController
                                    toolTip.Rounded = True
                                    toolTip.ShowHint(My.Resources.Msg_COM_NOT_ALLOWED_EMPTY, My.Resources.Msg_Title_ERR, TryCast(lcFields.GetControlByName(dr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(766022)).ToString), TextEdit), DevExpress.Utils.ToolTipLocation.RightTop)
                                End If

                        End Select
                    End If
                Next
                Return -1
            End If

        End If
        Return 0

    End Function

    ''' <summary>
    ''' Handles combo text that is not yet in the item list. Each refusal sets EditValue to empty,
    ''' which Editor_Validated then forwards as the final value.
    ''' </summary>
    Private Sub AddNewComboBoxItem(ByVal c As Object)
        If TypeOf c Is ComboBoxEdit Then
            ' Text already in Items needs no checks or prompts and is left untouched.
            If Not CType(c, ComboBoxEdit).Properties.Items.Contains(CType(c, ComboBoxEdit).Text) Then

                ' When receiving is not permitted, any new text is refused with an error and
                ' blanked.
                If Not f.IsAllowToReceiveFromIN Then

                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART1 & Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(766046) & My.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART2, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    CType(c, ComboBoxEdit).EditValue = String.Empty
                    Exit Sub
                End If

                If f.IsAllowToReceiveFromIN Then
                    ' One specific combo also requires a privilege; without it the new text is
                    ' blanked.
                    If CType(c, ComboBoxEdit).Name = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(766054) Then
                        If f.CurrentUser.IsPrivilegesCodeAllowed(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(766084)) = False Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_RETRIEVE_NO_AUTHOR_ACCESS_CONTACT_ADMIN, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            CType(c, ComboBoxEdit).EditValue = String.Empty
                            Exit Sub
                        End If
                    End If
                End If

                ' Yes appends the text to Items, so later validations of the same text pass the
                ' Contains test and skip these prompts. No blanks the value.
                If Windows.Forms.DialogResult.Yes = DevExpress.XtraEditors.XtraMessageBox.Show(Me, My.Resources.Msg_COM_ADD_LIST_START & CType(c, ComboBoxEdit).Text & My.Resources.Msg_COM_ADD_LIST_END, My.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) Then
                    CType(c, ComboBoxEdit).Properties.Items.Add(CType(c, ComboBoxEdit).Text) 'add this item into the item list.
                Else
                    CType(c, ComboBoxEdit).EditValue = String.Empty 'set blank
                    Exit Sub
                End If

            End If
        Else

            ' Callers passing any other control type get no effect.
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Only ever sets m_SearchOK to False, once all four filters are empty. Each filter is read
    ''' with ToString, so none may be Nothing when this runs.
    ''' </summary>
    Private Sub UpdateSearchStatus()
        If m_AdvanceSearchCriteria.m_strItemCodeFilter.ToString = String.Empty AndAlso _
        m_AdvanceSearchCriteria.m_strLocationCodeFilter.ToString = String.Empty AndAlso _
        m_AdvanceSearchCriteria.m_strSerialNoFilter.ToString = String.Empty AndAlso _
        m_AdvanceSearchCriteria.m_strStockTableFilter.ToString = String.Empty Then
            m_AdvanceSearchCriteria.m_SearchOK = False
        End If
    End Sub
End Class
