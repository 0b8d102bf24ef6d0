' Handles the moment an editor on the storage form loses focus: it checks the entered value,
' applies rules for a few named fields, and writes the value into the in-memory field table that
' holds the form's header data. Field_Lostfocus picks a branch by the sender's exact editor type
' and control name. Most accepted paths end in PrintHeaderInfo, which loads dsINField on first use
' and sets Column2 of the matching IN_Field row. When a check fails, the handler shows a message,
' puts focus back on the editor and returns early. Two loader routines fill the transaction-type
' and currency datasets and add a placeholder table when the lookup returns none.
Imports Microsoft.VisualBasic
Imports System
Imports System.Web.Services
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Column2 of each IN_Field row holds the field's current value, written by PrintHeaderInfo.
    ''' PrintHeaderInfo also loads this dataset on first use, and the compulsory checks read it.
    ''' </summary>
    Dim dsINField As DataSet ' Contain Field which Lookup from Table "IN_Field"
    ''' <summary>
    ''' Last value accepted from the strNoOfZones editor. An entry that IsInteger rejects leaves the
    ''' previous value in place.
    ''' </summary>
    Dim intcheck_Floor As Integer
    ''' <summary>
    ''' Last value accepted from the strShelvesPerRow editor, kept the same way as intcheck_Floor.
    ''' </summary>
    Dim intTotalSize As Integer
    ''' <summary>
    ''' Filled by LookupSRTxnType, which makes sure it has at least one table.
    ''' </summary>
    Dim dsSRTxnType As DataSet ' Contain Transaction Type which Lookup from Table "IN_TxnTaskDesc"
    ''' <summary>
    ''' Filled by LookupSOCurrency, which adds a Column3/Column4 table when the lookup returns none.
    ''' </summary>
    Dim dsCurrency As DataSet  ' Contain Currency which Lookup from Table "SY_CurrencyGen"

    ''' <summary>
    ''' The branches compare the sender's exact runtime type, so an editor whose class derives from
    ''' one of the listed types matches none of them and nothing is stored. For TextEdit, DateEdit,
    ''' CheckEdit, LookUpEdit and ComboBoxEdit, a blank value goes through the compulsory prompt.
    ''' Answering No there refocuses the editor and returns before anything is written, so the table
    ''' keeps its earlier value.
    ''' </summary>
    Private Sub Field_Lostfocus(ByVal sender As Object, ByVal e As EventArgs)
        ' ++Check Control type++

        If (sender.GetType() Is GetType(DevExpress.XtraEditors.TextEdit)) Then

            ' Whitespace-only text counts as blank and goes to the compulsory prompt in the Else
            ' branch.
            If (Not (TryCast(sender, DevExpress.XtraEditors.TextEdit)).Text.Trim() = String.Empty) Then

                If ((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name = strSerialNo) Then
                    ' PrintHeaderInfo always returns 0, so this condition always holds. The serial
                    ' number is stored first and the format check runs afterwards, so a rejected
                    ' value stays in the field table while focus returns to the editor.
                    If (PrintHeaderInfo(strSerialNo, (TryCast(sender, DevExpress.XtraEditors.TextEdit)).Text) >= 0) Then
                        If (Not CheckFormat_SerialNo()) Then
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_INVALID_SERIAL_NO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            TryCast(sender, DevExpress.XtraEditors.TextEdit).Focus()
                            Return
                        End If
                    End If
                ElseIf ((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name = strWarehouse) Then
                    ' The warehouse value is stored first, then passed to DisplayDefaultUOM. After
                    ' that, LayoutControlINCustom_GotFocus is called with the same sender and
                    ' arguments.
                    PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name, (TryCast(sender, DevExpress.XtraEditors.TextEdit)).Text)
                    DisplayDefaultUOM((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Text)
                    LayoutControlINCustom_GotFocus(sender, e)
                ElseIf ((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name = strItemNo) Then
                    ' Applies only when cIN6Setting.Column1 equals FormatMandatoryDayEvery2Month;
                    ' a rejected item number is cleared and refocused. This branch does not call
                    ' PrintHeaderInfo, so the item number is not written to the field table here.
                    If ((cIN6Setting.Column1 = MISANDisplayFormat.FormatMandatoryDayEvery2Month) AndAlso (IsPOISeStockCardGen(CType(sender, DevExpress.XtraEditors.TextEdit).Text))) Then
                        ' The message places the setting value between two resource strings.
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_POI_INV_BACKDAYS & cIN6Setting.Column1 & My.Resources.Msg_POI_INV_MANDATORY_BK_DAYS, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        TryCast(sender, DevExpress.XtraEditors.TextEdit).EditValue = String.Empty
                        TryCast(sender, DevExpress.XtraEditors.TextEdit).Focus()
                        Return
                    End If
                ElseIf ((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name = strSONo) Then
                    'Add in SO_SalesOrder - Validation of Sales Order (null value allow)
                    If (cINSetting.Column1) Then
                        ' Runs only when cINSetting.Column1 is true. The outer test has already
                        ' rejected blank text, so the empty-string alternative cannot pass here
                        ' and the number must satisfy IsValidSalesOrderNo.
                        If (Not ((CType(sender, DevExpress.XtraEditors.TextEdit).Text.Trim() = String.Empty) OrElse _
                            (IsValidSalesOrderNo(_DbSetting, CType(sender, DevExpress.XtraEditors.TextEdit).Text.Trim(), _CompanyID)))) Then
                            XtraMessageBox.Show(Me, My.Resources.Msg_SO_INVALID_SO_NO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' An invalid number is cleared from the editor before any store, so
                            ' the table keeps its earlier value.
                            CType(sender, DevExpress.XtraEditors.TextEdit).Text = String.Empty
                            TryCast(sender, DevExpress.XtraEditors.TextEdit).Focus()
                            Return
                        End If
                    End If
                    PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name, CType(sender, DevExpress.XtraEditors.TextEdit).Text)
                ElseIf ((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name = strNoOfZones) Then
                    ' For example, text "12" that IsInteger accepts sets intcheck_Floor to 12.
                    ' Neither outcome stores the value through PrintHeaderInfo.
                    If (IsInteger(CType(sender, DevExpress.XtraEditors.TextEdit).Text)) Then
                        intcheck_Floor = CType(CType(sender, DevExpress.XtraEditors.TextEdit).Text, Integer)
                    Else
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' No Return follows, but nothing else runs after this branch, so the
                        ' effect is the same as returning.
                        TryCast(sender, DevExpress.XtraEditors.TextEdit).Focus()
                    End If
                ElseIf ((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name = strShelvesPerRow) Then
                    If (IsInteger(CType(sender, DevExpress.XtraEditors.TextEdit).Text)) Then
                        intTotalSize = CType(CType(sender, DevExpress.XtraEditors.TextEdit).Text, Integer)
                    Else
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        TryCast(sender, DevExpress.XtraEditors.TextEdit).Focus()
                    End If

                ElseIf ((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name = strIssueUOM) Or (TryCast(sender, DevExpress.XtraEditors.TextEdit).Name = strStockUOM) Then
                    ' dsINField must already be loaded at this point, for example by an earlier
                    ' PrintHeaderInfo call. The scan reads the first table by position and its
                    ' columns by index.
                    If dsINField.Tables.Count > 0 Then
                        If dsINField.Tables(0).Rows.Count > 0 Then
                            For Each r As DataRow In dsINField.Tables(0).Rows
                                If Not r.RowState = DataRowState.Deleted Then
                                    ' Picks the first live row whose column 0 equals the warehouse
                                    ' field name and whose column 1 is blank. Only that row is
                                    ' changed before Exit For.
                                    If r(0).ToString.Trim = strWarehouse AndAlso r(1).ToString.Trim = String.Empty Then
                                        ' Column 2 becomes True when a transaction task code
                                        ' exists for strTxnTask, otherwise an empty string.
                                        If (GetTxnTaskCodeFromDesc(_DbSetting, _CompanyID, strTxnTask, True).Trim <> String.Empty) Then
                                            r(2) = True
                                        Else
                                            r(2) = String.Empty
                                        End If
                                        ' When the transaction-task lookup editor is not in the
                                        ' layout, the loop ends with the flag updated but no
                                        ' editor value set.
                                        If (LayoutControlINCustom.GetControlByName(strTxnTaskLookup) Is Nothing) Then
                                            Exit For
                                        End If
                                        ' Column 3 of the same row becomes the lookup's EditValue.
                                        TryCast(LayoutControlINCustom.GetControlByName(strTxnTaskLookup), DevExpress.XtraEditors.LookUpEdit).EditValue = r(3).ToString
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' The UOM value itself is stored after the warehouse row has been updated.
                    PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name, CType(sender, DevExpress.XtraEditors.TextEdit).Text)
                Else
                    ' Any other named TextEdit is stored as typed.
                    PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name, CType(sender, DevExpress.XtraEditors.TextEdit).Text)
                End If

            Else
                ' The Field can be null
                ' ++Return False if Compulsary++

                If (IsFieldIsCompulsary((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name, dsINField, Nothing)) Then
                    ' Button2 makes No the default answer, so pressing Enter keeps focus on the
                    ' empty field. Answering Yes falls through and stores an empty string.
                    If (XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_COMPULSARY_FIELD, My.Resources.Msg_Title_WAR, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No) Then
                        TryCast(sender, DevExpress.XtraEditors.TextEdit).Focus()
                        Return
                    End If
                End If
                ' ++Return False if Compulsary++

                ' ++ Return True and clear Form++
                PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.TextEdit)).Name, String.Empty)
            End If

        ElseIf (sender.GetType() Is GetType(DevExpress.XtraEditors.DateEdit)) Then
            If (Not (TryCast(sender, DevExpress.XtraEditors.DateEdit)).EditValue Is Nothing) Then
                Dim strFormat As String = strDayFormat
                ' Only "de_incident_date" and the strCustomAdjstDay editor use strDayFormat; every
                ' other DateEdit uses strDateTimeFormat. Every case assigns strFormat, so the
                ' initial value above is always replaced.
                Select Case (TryCast(sender, DevExpress.XtraEditors.DateEdit)).Name
                    Case "de_incident_date", strCustomAdjstDay
                        strFormat = strDayFormat
                    Case Else
                        strFormat = strDateTimeFormat
                End Select
                ' Format renders the editor's DateTime with the chosen pattern before storing.
                PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.DateEdit)).Name, Format((TryCast(sender, DevExpress.XtraEditors.DateEdit)).DateTime, strFormat))
            Else
                ' ++Return False if Compulsary++
                If (IsFieldIsCompulsary((TryCast(sender, DevExpress.XtraEditors.DateEdit)).Name, dsINField, Nothing)) Then

                    ' Unlike the TextEdit prompt, no default button is given, so Yes is the
                    ' default answer.
                    If (XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_COMPULSARY_FIELD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No) Then
                        TryCast(sender, DevExpress.XtraEditors.DateEdit).Focus()
                        Return
                    End If
                End If
                ' ++Return False if Compulsary++

                ' ++ Return True and clear Form++

                PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.DateEdit)).Name, String.Empty)
            End If

        ElseIf (sender.GetType() Is GetType(DevExpress.XtraEditors.CheckEdit)) Then
            If (Not (TryCast(sender, DevExpress.XtraEditors.CheckEdit)).EditValue Is Nothing) Then
                ' A Boolean EditValue converts to "True" or "False" before storing.
                PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.CheckEdit)).Name, CType((TryCast(sender, DevExpress.XtraEditors.CheckEdit)).EditValue, String))
            Else
                If (IsFieldIsCompulsary((TryCast(sender, DevExpress.XtraEditors.CheckEdit)).Name, dsINField, Nothing)) Then
                    If (XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_COMPULSARY_FIELD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No) Then
                        TryCast(sender, DevExpress.XtraEditors.CheckEdit).Focus()
                        Return
                    End If
                End If
                PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.CheckEdit)).Name, String.Empty)
            End If

        ElseIf (sender.GetType() Is GetType(DevExpress.XtraEditors.SpinEdit)) Then
            ' SpinEdit values are stored without any compulsory check, converted to their string
            ' form.
            PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.SpinEdit)).Name, CType((TryCast(sender, DevExpress.XtraEditors.SpinEdit)).EditValue, String))
        ElseIf (sender.GetType() Is GetType(DevExpress.XtraEditors.LookUpEdit)) Then
            ' OrElse keeps ToString from running on a Nothing EditValue.
            If ((TryCast(sender, DevExpress.XtraEditors.LookUpEdit)).EditValue Is Nothing) OrElse (TryCast(sender, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString().Trim() = String.Empty) Then
                If (IsFieldIsCompulsary((TryCast(sender, DevExpress.XtraEditors.LookUpEdit)).Name, dsINField, Nothing)) Then
                    If (XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_COMPULSARY_FIELD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No) Then
                        TryCast(sender, DevExpress.XtraEditors.LookUpEdit).Focus()
                        Return
                    End If
                End If
            End If
            ' Reached for a non-blank value or after answering Yes. A Nothing EditValue converts
            ' to Nothing.
            PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.LookUpEdit)).Name, CType((TryCast(sender, DevExpress.XtraEditors.LookUpEdit)).EditValue, String))
        ElseIf (sender.GetType() Is GetType(DevExpress.XtraEditors.ComboBoxEdit)) Then
            If (TryCast(sender, DevExpress.XtraEditors.ComboBoxEdit).EditValue Is Nothing) OrElse (TryCast(sender, DevExpress.XtraEditors.ComboBoxEdit).EditValue.ToString().Trim() = String.Empty) Then
                If (IsFieldIsCompulsary((TryCast(sender, DevExpress.XtraEditors.ComboBoxEdit)).Name, dsINField, Nothing)) Then
                    If (XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_COMPULSARY_FIELD, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No) Then
                        TryCast(sender, DevExpress.XtraEditors.ComboBoxEdit).Focus()
                        Return
                    End If
                End If
            End If
            ' DisplayLayout runs only for a non-blank choice, and it runs before the value is
            ' stored.
            If (Not (TryCast(sender, DevExpress.XtraEditors.ComboBoxEdit).EditValue Is Nothing)) AndAlso (TryCast(sender, DevExpress.XtraEditors.ComboBoxEdit).EditValue.ToString().Trim() <> String.Empty) Then
                DisplayLayout(sender)
            End If
            PrintHeaderInfo((TryCast(sender, DevExpress.XtraEditors.ComboBoxEdit)).Name, CType((TryCast(sender, DevExpress.XtraEditors.ComboBoxEdit)).EditValue, String))
        End If

    End Sub

    ''' <summary>
    ''' Returns 0 on every path, so callers can only rely on the side effect. p_stData is converted
    ''' with CType to String, so any object passed must support that conversion.
    ''' </summary>
    Private Function PrintHeaderInfo(ByVal p_stField As String, ByVal p_stData As Object) As Integer

        Dim _Row As DataRow
        ' Reloads when the dataset is missing, has no tables or lacks an IN_Field table, so
        ' callers need no earlier load.
        If (dsINField Is Nothing) OrElse (dsINField.Tables.Count = 0) OrElse (Not dsINField.Tables.Contains("IN_Field")) Then
            dsINField = LookupINField(_DbSetting.DBConnection, _CompanyID, False, False, True)
        End If
        For Each _Row In dsINField.Tables("IN_Field").Rows
            If Not _Row.RowState = DataRowState.Deleted Then
                ' Only the first non-deleted row whose Field matches is updated. A name with no
                ' matching row changes nothing.
                If (_Row.Item("Field").ToString() = p_stField) Then
                    _Row.Item("Column2") = CType(p_stData, String)
                    Exit For
                End If
            End If
            _Row = Nothing
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Loads transaction types into dsSRTxnType. When the lookup returns no table, a placeholder
    ''' with Column2 to Column5 is added so later code can read Tables(0).
    ''' </summary>
    Private Sub LookupSRTxnType()
        dsSRTxnType = Common.LookupSRTxnType(_DbSetting, _CompanyID, False, "")
        If dsSRTxnType.Tables.Count = 0 Then
            dsSRTxnType.Tables.Add()
            dsSRTxnType.Tables(0).Columns.Add("Column2")
            dsSRTxnType.Tables(0).Columns.Add("Column3")
            dsSRTxnType.Tables(0).Columns.Add("Column4")
            dsSRTxnType.Tables(0).Columns.Add("Column5")
        End If
        ' Column2 is removed in both cases, so a table returned by the lookup must contain
        ' Column2, or Remove throws.
        dsSRTxnType.Tables(0).Columns.Remove("Column2")
    End Sub

    ''' <summary>
    ''' Loads currencies into dsCurrency. When the lookup returns no table, an empty table with
    ''' Column3 and Column4 is added so Tables(0) can be read afterwards.
    ''' </summary>
    Private Sub LookupSOCurrency()
        dsCurrency = Common.LookupCurrency(_DbSetting)
        If (dsCurrency.Tables.Count = 0) Then
            dsCurrency.Tables.Add()
            dsCurrency.Tables(0).Columns.Add("Column3")
            dsCurrency.Tables(0).Columns.Add("Column4")
        End If
    End Sub
End Class
