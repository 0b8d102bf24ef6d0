' Validates and saves the company profile form, then keeps the caller's in-memory company list in
' step. A click on save first runs validateAddNewCompany, which queries TBLCOMPANYPROFILE through
' CheckDuplicateCompany and CheckDuplicateCompanyName, and a nonzero result stops the save. The
' form's fields and logo are then packed into a CompanyTable and handed to moCompanyProfile. Add,
' save-as and duplicate actions insert it, and the two edit actions update it, as chosen by
' m_strFormAction. After a successful write, UpdateModifiedCompany patches OriginalDs and
' FocusedRow and the form closes, while the load handler localizes the form and wires key-press
' filters onto its text editors.
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.LocIDs
Imports System.Data.SqlClient


Partial Public Class XtraFrmCompanyProfile
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds one of the FORM_ACTION_* values; validation, the save path and UpdateModifiedCompany
    ''' all branch on it.
    ''' </summary>
    Dim m_strFormAction As String
    ''' <summary>
    ''' Set to False here only after a successful save, just before the form closes.
    ''' </summary>
    Dim m_blnIsModified As Boolean

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' validateAddNewCompany returns -1 on the first failed check and 0 when all pass; VB turns
        ' -1 into True, so any failure ends the click before anything is written.
        If validateAddNewCompany() Then Exit Sub


        Dim tbl As New clsCompanyProfile.CompanyTable
        tbl.StrCompanyCode = txtcompanyCode.Text.Trim
        tbl.StrCompanyName = txtcompanyName.Text.Trim
        tbl.StrCompanyURL = txtCompanyURL.Text.Trim
        tbl.StrCity = txtCity.Text.Trim
        If cmbCountry.EditValue Is Nothing Then
            tbl.StrCountry = String.Empty
        Else
            tbl.StrCountry = cmbCountry.EditValue.ToString.Trim
        End If

        tbl.StrStreet1 = txtAddress1.Text.Trim
        tbl.StrStreet2 = txtAddress2.Text.Trim
        tbl.StrStreet3 = txtAddress3.Text.Trim
        tbl.StrStreet4 = txtAddress4.Text.Trim
        If cmbState.EditValue Is Nothing Then
            tbl.StrState = String.Empty
        Else
            tbl.StrState = cmbState.EditValue.ToString.Trim
        End If
        tbl.StrPostCode = txtPostCode.Text.Trim
        tbl.StrContactPerson = txtContactPerson.Text.Trim
        tbl.StrContactEmail = txtEmail.Text.Trim
        tbl.StrContactPosition = txtPosition.Text.Trim
        ' Validation lets the two phone parts be both filled or both empty, so "03" and "1234567"
        ' become "03-1234567", while two empty parts still store "-". The fax number is built the
        ' same way.
        tbl.StrPhoneNo = txtPhoneStart.Text.Trim & "-" & txtPhoneNo.Text.Trim
        tbl.StrFaxNo = txtfaxStart.Text.Trim & "-" & txtFaxNo.Text.Trim

        ' FocusedRow is only set when an existing row was handed in, so only then is its ID
        ' carried into tbl.
        If Not FocusedRow Is Nothing Then
            tbl.intCompanyID = CInt(FocusedRow("ID").ToString)
        End If


        ' The logo is stored by ID: m_strPhotoPath holds the current image's ID as text, and
        ' btImag receives the ID to save. With a picture present, the old stored image is deleted
        ' and the picture is saved again as a new image, even when it is unchanged.
        If Not PicLogo.Image Is Nothing Then
            Dim imageId As Long

            If m_strPhotoPath <> String.Empty Then
                Dim removed As Integer = DeleteImage(CLng(m_strPhotoPath))
            End If

            tbl.btImag = 0
            imageId = SaveImage(ImageToByteArray(PicLogo.Image))

            ' SaveImage gives -1 when it fails, and in that case btImag stays 0.
            If imageId <> -1 Then
                tbl.btImag = imageId
            End If
        ElseIf m_blnIsPhotoDirty Then
            If m_strPhotoPath <> String.Empty Then
                Dim removed As Integer = DeleteImage(CLng(m_strPhotoPath))
                tbl.btImag = 0
            End If
        Else
            tbl.btImag = 0
        End If

        ' Duplicate is saved as a new row like add and save-as; only the two edit actions go
        ' through Update.
        If m_strFormAction = FORM_ACTION_ADD Or _
            m_strFormAction = FORM_ACTION_SAVE_AS Or _
            m_strFormAction = FORM_ACTION_DUPLICATE Then

            Me.Cursor = Cursors.WaitCursor

            moCompanyProfile.AddRow(tbl)
            ' On a failed write the form stays open with its edits and m_blnIsModified untouched,
            ' so the user can try again.
            If moCompanyProfile.Save <> FORM_ACTION_SUCCESS Then
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_ADD_COMPANY_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Me.Cursor = Cursors.Default

                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_ADD_COMPANY_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Dim result As clsResultCreateNewUser
                Dim companyId As Integer

                ' The new row's ID is looked up again by the trimmed company code, which
                ' validation has just checked for duplicates, and the company is then added to
                ' user groups; the returned result is not used.
                companyId = Common.GetIDValue(IBaseDB, TABLE_NAME_COMPANY_PROFILE, txtcompanyCode.Text.Trim, FIELD_NAME_COMPANY_CODE)
                result = ClsAddNewUser.AddUserToGroupOnFly(companyId, True, True)

                gClsGlobal.SetCompanyCount(1)
                result = Nothing
            End If
        ElseIf m_strFormAction = FORM_ACTION_EDIT Or m_strFormAction = FORM_ACTION_SUB_EDIT Then
            moCompanyProfile.AddUpdateRow(tbl)
            Me.Cursor = Cursors.WaitCursor

            If moCompanyProfile.Update <> FORM_ACTION_SUCCESS Then
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_ADD_COMPANY_FAILED_UPDATE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_ADD_COMPANY_OK_UPDATE, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        ' Reached after a successful write, or directly when m_strFormAction matches neither
        ' group, in which case nothing was written.
        UpdateModifiedCompany(m_strFormAction)
        m_blnIsModified = False

        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the in-memory company list in OriginalDs in step with what was just saved, so the
    ''' caller does not have to reload it. FORM_ACTION_SUB_EDIT matches no case and changes nothing.
    ''' </summary>
    Private Sub UpdateModifiedCompany(ByVal sAction As String)
        Dim dtnewRowCompany As DataRow
        Select Case sAction
            Case FORM_ACTION_ADD, FORM_ACTION_SAVE_AS
                If Not OriginalDs Is Nothing Then
                    If OriginalDs.Tables.Count > 0 Then

                        dtnewRowCompany = OriginalDs.Tables(TABLE_NAME_COMPANY_PROFILE).NewRow

                        ' The ID is read from the database by the trimmed code, so the cached row
                        ' carries the same ID as the stored one.
                        dtnewRowCompany.Item(FIELD_NAME_COMPANY_ID) = Common.GetIDValue(IBaseDB, TABLE_NAME_COMPANY_PROFILE, txtcompanyCode.Text.Trim, FIELD_NAME_COMPANY_CODE)
                        dtnewRowCompany.Item(FIELD_NAME_COMPANY_CODE) = txtcompanyCode.Text.Trim
                        dtnewRowCompany.Item(FIELD_NAME_COMPANY_NAME) = txtcompanyName.Text.Trim

                        OriginalDs.Tables(TABLE_NAME_COMPANY_PROFILE).Rows.Add(dtnewRowCompany)
                        ' AcceptChanges marks the whole DataSet as unchanged, so the added row is
                        ' not left pending; the duplicate case below skips this and leaves its row
                        ' in the Added state.
                        OriginalDs.AcceptChanges()
                    End If
                End If
            Case FORM_ACTION_EDIT
                If Not FocusedRow Is Nothing Then
                    FocusedRow.Item(FIELD_NAME_COMPANY_CODE) = txtcompanyCode.Text.Trim
                    FocusedRow.Item(FIELD_NAME_COMPANY_NAME) = txtcompanyName.Text.Trim
                    ' LoadDataRow finds the row by the table's primary key and overwrites it, and
                    ' OverwriteChanges sets both current and original values so the row ends
                    ' unchanged; with no key match it adds a new row instead.
                    OriginalDs.Tables(TABLE_NAME_COMPANY_PROFILE).LoadDataRow(FocusedRow.ItemArray, LoadOption.OverwriteChanges)
                End If
            Case FORM_ACTION_DUPLICATE
                If Not FocusedRow Is Nothing Then
                    dtnewRowCompany = OriginalDs.Tables(TABLE_NAME_COMPANY_PROFILE).NewRow
                    ' All of the source row's values are copied first, then ID, code and name are
                    ' replaced, so the copy keeps the other cached columns.
                    dtnewRowCompany.ItemArray = FocusedRow.ItemArray

                    dtnewRowCompany.Item(FIELD_NAME_COMPANY_ID) = Common.GetIDValue(IBaseDB, TABLE_NAME_COMPANY_PROFILE, txtcompanyCode.Text.Trim, FIELD_NAME_COMPANY_CODE)
                    dtnewRowCompany.Item(FIELD_NAME_COMPANY_CODE) = txtcompanyCode.Text.Trim
                    dtnewRowCompany.Item(FIELD_NAME_COMPANY_NAME) = txtcompanyName.Text.Trim

                    OriginalDs.Tables(TABLE_NAME_COMPANY_PROFILE).Rows.Add(dtnewRowCompany)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns -1 when at least one row has the given code and 0 otherwise. The code is trimmed and
    ''' upper-cased before it is sent as a parameter, so whether a lower-case stored code matches
    ''' depends on the database's comparison. The shared IBaseDB connection is opened for the query
    ''' and closed on both paths.
    ''' </summary>
    Private Function CheckDuplicateCompany(ByVal cComID As String) As Integer
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter

        da.SelectCommand = New SqlCommand

        IBaseDB.OpenDB()
        da.SelectCommand.Connection = IBaseDB.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = _
            "SELECT COMPANY_CODE " & _
            "FROM TBLCOMPANYPROFILE " & _
            "WHERE COMPANY_CODE = @CompanyCode"
        da.SelectCommand.Parameters.AddWithValue("@CompanyCode", cComID.Trim.ToUpper)
        da.Fill(ds)

        ' Fill creates the result table even when no row matches, so an unknown code gives an
        ' empty table and a result of 0.
        If ds.Tables(0).Rows.Count > 0 Then
            da.Dispose()
            IBaseDB.CloseDB()

            Return -1
        Else
            da.Dispose()
            IBaseDB.CloseDB()
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same check as CheckDuplicateCompany but on COMPANY_NAME, with the name trimmed and
    ''' upper-cased the same way; returns -1 when found and 0 otherwise.
    ''' </summary>
    Private Function CheckDuplicateCompanyName(ByVal cCompanyName As String) As Integer
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter

        da.SelectCommand = New SqlCommand

        IBaseDB.OpenDB()
        da.SelectCommand.Connection = IBaseDB.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = _
            "SELECT COMPANY_NAME " & _
            "FROM TBLCOMPANYPROFILE " & _
            "WHERE COMPANY_NAME = @CompanyName"
        da.SelectCommand.Parameters.AddWithValue("@CompanyName", cCompanyName.Trim.ToUpper)
        da.Fill(ds)

        If ds.Tables(0).Rows.Count > 0 Then
            da.Dispose()
            IBaseDB.CloseDB()

            Return -1
        Else
            da.Dispose()
            IBaseDB.CloseDB()
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Runs the checks in order (code, name, phone, fax). The first failure shows its message,
    ''' focuses the field at fault and returns -1, and 0 is returned only when every check passes.
    ''' </summary>
    Private Function validateAddNewCompany() As Integer

        ' New rows are always checked against existing codes and names. An edit checks a code or
        ' name only when it differs from the row's own, so it can keep its own code.
        If m_strFormAction = FORM_ACTION_ADD Or _
            m_strFormAction = FORM_ACTION_SAVE_AS Or _
            m_strFormAction = FORM_ACTION_DUPLICATE Then

            If txtcompanyCode.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_CODE_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcompanyCode.Focus() : Return -1
            Else
                If CheckDuplicateCompany(txtcompanyCode.Text.Trim) <> 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_DUPLICATE_COMPANY_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtcompanyCode.Focus() : Return -1
                End If
            End If

            If txtcompanyName.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_NAME_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcompanyName.Focus() : Return -1
            Else
                If CheckDuplicateCompanyName(txtcompanyName.Text.Trim) <> 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtcompanyName.Focus() : Return -1
                End If
            End If
        ElseIf m_strFormAction = FORM_ACTION_EDIT Or m_strFormAction = FORM_ACTION_SUB_EDIT Then
            If txtcompanyCode.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_CODE_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcompanyCode.Focus() : Return -1
            ElseIf Not FocusedRow Is Nothing AndAlso Not String.Equals(txtcompanyCode.Text.Trim, FocusedRow(FIELD_NAME_COMPANY_CODE).ToString.Trim, StringComparison.OrdinalIgnoreCase) AndAlso CheckDuplicateCompany(txtcompanyCode.Text.Trim) <> 0 Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_DUPLICATE_COMPANY_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcompanyCode.Focus() : Return -1
            End If
            If txtcompanyName.Text.Trim = String.Empty Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_NAME_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcompanyName.Focus() : Return -1
            ElseIf Not FocusedRow Is Nothing AndAlso Not String.Equals(txtcompanyName.Text.Trim, FocusedRow(FIELD_NAME_COMPANY_NAME).ToString.Trim, StringComparison.OrdinalIgnoreCase) AndAlso CheckDuplicateCompanyName(txtcompanyName.Text.Trim) <> 0 Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_DUPLICATE_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtcompanyName.Focus() : Return -1
            End If
        End If

        ' Either phone part alone fails, and focus goes to the empty half; both empty or both
        ' filled passes.
        If txtPhoneStart.Text.Trim <> String.Empty And txtPhoneNo.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_PHONE_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPhoneNo.Focus() : Return -1
        ElseIf txtPhoneStart.Text.Trim = String.Empty And txtPhoneNo.Text.Trim <> String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_PHONE_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPhoneStart.Focus() : Return -1
        End If

        ' Fax parts follow the same rule as phone: both filled or both empty.
        If txtfaxStart.Text.Trim <> String.Empty And txtFaxNo.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_FAX_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFaxNo.Focus() : Return -1
        ElseIf txtfaxStart.Text.Trim = String.Empty And txtFaxNo.Text.Trim <> String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COMPANY_INCOMPLETE_FAX_FORMAT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtfaxStart.Focus() : Return -1
        End If
        Return 0
    End Function

    Private Sub XtraFrmCompanyProfile_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Select and Focus run in Shown, once the form is visible, so the cursor starts in the
        ' code box.
        txtcompanyCode.Select()
        txtcompanyCode.Focus()
    End Sub

    Private Sub XtraFrmCompanyProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ApplyDefaultSkin(Me)
        setActiveBackColor(Me)

        Dim cls As New clsChronosLocalization(Me, False)
        cls.Localize()

        ' Only the number boxes for phone and fax are limited to digits here; their prefix boxes
        ' get no such filter in this handler.
        AddHandler txtPhoneNo.KeyPress, AddressOf OnKeyPressNumbersOnly
        AddHandler txtFaxNo.KeyPress, AddressOf OnKeyPressNumbersOnly

        ' m_strFormAction is read here, so it must already hold the action before the form loads.
        Call PopulateAction(m_strFormAction)


        ' Only TextEdits sitting directly inside a GroupControl on the main tab get the character
        ' filter; editors nested deeper or outside a group get none. If the phone and fax number
        ' boxes sit in such a group, they run both handlers.
        For Each ctrl As Control In Me.XtraTabPageMain.Controls
            If TypeOf ctrl Is GroupControl Then
                For Each txtCtrl As Control In ctrl.Controls
                    If TypeOf txtCtrl Is TextEdit Then
                        AddHandler txtCtrl.KeyPress, AddressOf CheckNotAllowedCharacters
                    End If
                Next
            End If
        Next

    End Sub
End Class
