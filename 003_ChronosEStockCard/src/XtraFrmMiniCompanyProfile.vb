' Edits one company profile held in a CompanyTable record, saves it, and then sets up registration
' and trial data. On load, the record is filled from the first row of OriginalDs or cleared,
' depending on TableMode, and then copied into the controls. The Create button validates the
' controls and copies them back into the record. It then inserts or updates the profile, ensures a
' default user and group exist, and runs registration, the admin user write and the trial
' extension before closing with OK. Callers must set TableMode and OriginalDs before the form
' loads, and read Canceled or DiagResult after it closes.
Imports System.Text
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmMiniCompanyProfile
    ''' <summary>
    ''' Selects the branch taken in CurrentCPRow, btnCreate_Click and ExtendTrial; a value matching
    ''' none of their literals leaves the record untouched and saves nothing.
    ''' </summary>
    Private m_TableMode As String = re.StringLiteral_3252
    Private m_FocusedRow As DataRow
    Private m_OriginalDs As DataSet
    Private m_FirstTimeCreateCompany As Boolean
    ''' <summary>
    ''' Both start as a cancelled result, so closing the form by any path other than a successful
    ''' Create reports cancellation to the caller.
    ''' </summary>
    Private m_Canceled As Boolean = True
    Private m_DiagResult As DialogResult = System.Windows.Forms.DialogResult.Cancel
    ''' <summary>
    ''' The single record shared by loading, CollectData, saving and SendInformationThreads; every
    ''' step reads or writes this same instance.
    ''' </summary>
    Private current_cprofile As clsCompanyProfile.CompanyTable = New clsCompanyProfile.CompanyTable()

    Property TableMode() As String
        Get
            Return m_TableMode
        End Get
        Set(ByVal Value As String)
            m_TableMode = Value
        End Set
    End Property

    Property FocusedRow() As DataRow
        Get
            Return m_FocusedRow
        End Get
        Set(ByVal Value As DataRow)
            m_FocusedRow = Value
        End Set
    End Property

    Property OriginalDs() As DataSet
        Get
            Return m_OriginalDs
        End Get
        Set(ByVal Value As DataSet)
            m_OriginalDs = Value
        End Set
    End Property

    Property FirstTimeCreateCompany() As Boolean
        Get
            Return m_FirstTimeCreateCompany
        End Get
        Set(ByVal Value As Boolean)
            m_FirstTimeCreateCompany = Value
        End Set
    End Property

    ReadOnly Property Canceled() As Boolean
        Get
            Return m_Canceled
        End Get
    End Property

    ReadOnly Property DiagResult() As DialogResult
        Get
            Return m_DiagResult
        End Get
    End Property

    ''' <summary>
    ''' Built during field initialisation, which runs inside the constructor before
    ''' InitializeComponent, so oDBEngine must already be set when the form is constructed.
    ''' </summary>
    Dim objProfile As clsCompanyProfile = New clsCompanyProfile(oDBEngine)

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub

    Private Sub XtraFrmMiniCompanyProfile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' The record must be filled by CurrentCPRow before DisplayData reads it; in the other order
    ''' the controls would show the record's prior or blank values.
    ''' </summary>
    Private Sub XtraFrmCompanyProfile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetTextBox()

        CurrentCPRow()
        DisplayData()
    End Sub

    Private Sub SetTextBox()
        SetNumericTextBox(txtCompany, re.StringLiteral_3343)
        SetNumericTextBox(txtName, re.StringLiteral_3344)
        SetNumericTextBox(txtTel, re.StringLiteral_3345)
        SetNumericTextBox(txtEmail, re.StringLiteral_3346)
    End Sub

    ''' <summary>
    ''' In one mode the first row of the first table is loaded; if OriginalDs is missing or empty,
    ''' the record keeps the values it was constructed with. The other two modes clear it.
    ''' </summary>
    Private Sub CurrentCPRow()
        If TableMode = re.StringLiteral_3253 Then
            If m_OriginalDs IsNot Nothing AndAlso m_OriginalDs.Tables.Count > 0 AndAlso m_OriginalDs.Tables(0).Rows.Count > 0 Then
                Dim drCurrentData As DataRow = m_OriginalDs.Tables(0).Rows(0)

                SetCurrentCPRow(drCurrentData)
            End If
        ElseIf TableMode = re.StringLiteral_3254 Then
            SetCurrentCPRow(Nothing)
        ElseIf TableMode = re.StringLiteral_3255 Then
            SetCurrentCPRow(Nothing)
        End If
    End Sub

    'ID,CompanyCode,ContactPerson,CompanyName,PhoneNo,ContactEmail,Country
    Private Sub SetCurrentCPRow(Optional ByVal dr_data As DataRow = Nothing)
        ' Each column falls back to 0 or an empty string when null. A non-null ID goes through
        ' ToString and CInt, so a stored 42 becomes "42" and then 42, while non-numeric text
        ' throws.
        If dr_data IsNot Nothing Then
            If Not IsDBNull(dr_data(re.StringLiteral_3256)) Then
                current_cprofile.intCompanyID = CInt(dr_data(re.StringLiteral_3257).ToString)
            Else
                current_cprofile.intCompanyID = 0
            End If

            If Not IsDBNull(dr_data(re.StringLiteral_3258)) Then
                current_cprofile.StrCompanyCode = dr_data(re.StringLiteral_3259).ToString
            Else
                current_cprofile.StrCompanyCode = ""
            End If

            If Not IsDBNull(dr_data(re.StringLiteral_3261)) Then
                current_cprofile.StrContactPerson = dr_data(re.StringLiteral_3262).ToString
            Else
                current_cprofile.StrContactPerson = ""
            End If

            If Not IsDBNull(dr_data(re.StringLiteral_3264)) Then
                current_cprofile.StrCompanyName = dr_data(re.StringLiteral_3265).ToString
            Else
                current_cprofile.StrCompanyName = ""
            End If

            If Not IsDBNull(dr_data(re.StringLiteral_3267)) Then
                current_cprofile.StrPhoneNo = dr_data(re.StringLiteral_3268).ToString
            Else
                current_cprofile.StrPhoneNo = ""
            End If

            If Not IsDBNull(dr_data(re.StringLiteral_3270)) Then
                current_cprofile.StrContactEmail = dr_data(re.StringLiteral_3271).ToString
            Else
                current_cprofile.StrContactEmail = ""
            End If

            If Not IsDBNull(dr_data(re.StringLiteral_3273)) Then
                current_cprofile.StrCountry = dr_data(re.StringLiteral_3274).ToString
            Else
                current_cprofile.StrCountry = ""
            End If
        Else
            ' An ID of 0 here later makes CollectData substitute CurrentCompanyID.
            Me.current_cprofile.intCompanyID = 0
            Me.current_cprofile.StrCompanyCode = ""
            Me.current_cprofile.StrCompanyName = ""
            Me.current_cprofile.StrContactPerson = ""
            Me.current_cprofile.StrPhoneNo = ""
            Me.current_cprofile.StrContactEmail = ""
            Me.current_cprofile.StrCountry = ""
        End If
    End Sub

    ''' <summary>
    ''' The company code and ID are not shown; they survive only in the record until saving.
    ''' </summary>
    Private Sub DisplayData()
        txtName.Text = current_cprofile.StrContactPerson
        txtCompany.Text = current_cprofile.StrCompanyName
        txtTel.Text = current_cprofile.StrPhoneNo
        txtEmail.Text = current_cprofile.StrContactEmail
        cmbCountry.Text = current_cprofile.StrCountry
    End Sub

    ''' <summary>
    ''' An ID of 0 becomes CurrentCompanyID, and an empty or whitespace-only code is replaced by
    ''' GetRandomNumber(1000, 9999) as text, while an existing code is kept. The text fields are
    ''' then overwritten untrimmed from the controls, since validation trims only to test.
    ''' </summary>
    Private Sub CollectData()
        If Me.current_cprofile.intCompanyID = 0 Then
            Me.current_cprofile.intCompanyID = CurrentCompanyID
        End If

        If Me.current_cprofile.StrCompanyCode Is Nothing OrElse Me.current_cprofile.StrCompanyCode.Trim = String.Empty Then
            Me.current_cprofile.StrCompanyCode = GetRandomNumber(1000, 9999).ToString
        End If

        Me.current_cprofile.StrContactPerson = txtName.Text
        Me.current_cprofile.StrCompanyName = txtCompany.Text
        Me.current_cprofile.StrPhoneNo = txtTel.Text
        Me.current_cprofile.StrContactEmail = txtEmail.Text
        Me.current_cprofile.StrCountry = cmbCountry.Text
    End Sub

    Private Sub btnCreate_Click(sender As System.Object, e As System.EventArgs) Handles btnCreate.Click
        ' Validation runs first, so nothing is written while a required field is blank or the
        ' email is malformed.
        If ValidateCPData() = False Then Exit Sub

        CollectData()

        ' In these two modes the profile is looked up fresh by CurrentCompanyID. If rows exist it
        ' is updated, otherwise inserted. Clearing m_OriginalDs first stops a skipped lookup from
        ' leaving the old dataset in place. With no oDBEngine nothing is saved, but the
        ' registration steps below still run.
        If TableMode = re.StringLiteral_3282 Or TableMode = re.StringLiteral_3283 Then
            Me.Cursor = Cursors.WaitCursor

            m_OriginalDs = Nothing
            If oDBEngine IsNot Nothing Then
                m_OriginalDs = Common.LookupCompanyProfile(oDBEngine, CurrentCompanyID)

                If m_OriginalDs IsNot Nothing AndAlso m_OriginalDs.Tables.Count > 0 AndAlso m_OriginalDs.Tables(0).Rows.Count > 0 Then
                    ' 有資料存在，更新版本
                    Me.objProfile.AddUpdateRow(current_cprofile)
                    ' Any result other than the expected literal counts as failure: the cursor is
                    ' restored before the message, and exiting leaves the form open with Canceled
                    ' still True.
                    If Me.objProfile.Update <> re.StringLiteral_3347 Then
                        Me.Cursor = Cursors.Default
                        XtraMessageBox.Show(My.Resources.Msg_COMPANY_ADD_COMPANY_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                Else
                    Me.objProfile.AddRow(current_cprofile)
                    If Me.objProfile.Save <> re.StringLiteral_3348 Then
                        Me.Cursor = Cursors.Default
                        XtraMessageBox.Show(My.Resources.Msg_COMPANY_ADD_COMPANY_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    Else
                        Dim iNewID As Integer = Common.GetIDValue(oDBEngine, re.StringLiteral_3284, Me.current_cprofile.StrCompanyName, CurrentCompanyID)
                    End If
                End If
                ' The default user and group are created only when ExistCompanyTable finds no
                ' rows, so repeating Create does not add them twice.
                If ExistCompanyTable() = True Then
                    ' Do nothing
                Else
                    CreateEmptyTable()
                End If
            End If
        ElseIf TableMode = re.StringLiteral_3285 Then
            ' This mode updates directly without looking up whether a row exists.
            Me.objProfile.AddUpdateRow(current_cprofile)
            If Me.objProfile.Update <> re.StringLiteral_3349 Then
                Me.Cursor = Cursors.Default
                XtraMessageBox.Show(My.Resources.Msg_COMPANY_ADD_COMPANY_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Reached only after a successful save or a mode that saves nothing. Registration, the
        ' admin user write and the trial extension run in this order before the result flags
        ' change, so DiagResult becomes OK only when none of them throws.
        Me.CreateUser_Registration()
        Me.WriteAdminUserToDB()
        Me.ExtendTrial()
        Me.m_Canceled = False

        m_DiagResult = System.Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the evaluation period to 30 days, so expiry is always now plus 30 days. In the matching
    ''' mode, an existing readable trial file supplies the install date, so a reinstall keeps its
    ''' original install date but still gets a fresh 30-day expiry. The new trial file is written,
    ''' re-read when writing succeeds, and then the profile is sent.
    ''' </summary>
    Public Sub ExtendTrial()
        With LicenseManager
            Dim dtInstalledDate2 As DateTime = Now
            .EvalutionPeriod = 30
            Dim dtExpiredDate2 As DateTime = Now.AddDays(.EvalutionPeriod)

            Dim dtEffectiveDate2 As DateTime = Now

            If Me.TableMode = re.StringLiteral_3286 Then

                If .ReadTrialLicenseFile Then
                    dtInstalledDate2 = .InstalledDate2
                End If

                If .CreateTrialLicenseFile(re.StringLiteral_3287, dtInstalledDate2, dtExpiredDate2, True) Then
                    .ReadTrialLicenseFile()
                End If
                SendInformationThreads(Me.current_cprofile, dtInstalledDate2, dtExpiredDate2, dtEffectiveDate2, re.StringLiteral_3288)

            End If
        End With
    End Sub

    ''' <summary>
    ''' The SQL text is two literals with CurrentCompanyID appended as text. Any exception is caught
    ''' and ignored, so a failed insert does not stop the Create flow.
    ''' </summary>
    Private Sub WriteAdminUserToDB()
        Try
            If oDBEngine IsNot Nothing Then
                Dim sbSQLInsertUserXML As New StringBuilder
                sbSQLInsertUserXML.Append(re.StringLiteral_3289)
                sbSQLInsertUserXML.Append(re.StringLiteral_3290 & CurrentCompanyID)
                Dim row_effect As Integer = Common.InsertCommand(oDBEngine, sbSQLInsertUserXML.ToString, True)
                If row_effect = -1 Then

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The registration file is created before the license files are read. IsDoTrial picks whether
    ''' trial or full license dates are read, and the dates are taken only after that read.
    ''' DateTime.MinValue is sent as the effective date.
    ''' </summary>
    Private Sub CreateUser_Registration()
        With Licensing.Activation.GetLicenseManager(LicenseProductCode, LicenseProductKey)
            Dim dtInstalledDate As DateTime
            Dim dtExpiredDate As DateTime

            .CreateRegFile()

            If IsDoTrial = True Then
                'Read Trial Date.
                .ReadTrialLicenseFile()
            Else
                'Read Actual Date.
                .ReadLicenseFiles()
            End If

            dtInstalledDate = .InstalledDate2
            dtExpiredDate = .ExpiredDate2

            SendInformationThreads(Me.current_cprofile, dtInstalledDate, dtExpiredDate, DateTime.MinValue, re.StringLiteral_3291)
        End With
    End Sub

    ''' <summary>
    ''' Copies the profile fields, DataDir.Name and the dates into a clsSendInformationThread and
    ''' starts it without waiting. Errors while setting it up are caught, so sending never blocks
    ''' closing the form.
    ''' </summary>
    Private Sub SendInformationThreads(ByVal cp As clsCompanyProfile.CompanyTable, ByVal dsIn As DateTime, ByVal deEx As DateTime, ByVal deEff As DateTime, ByVal reg_Ac As String)
        Try
            Dim thread As New clsSendInformationThread
            thread.SetInformation(cp.StrCompanyName, cp.StrContactPerson, cp.StrPhoneNo, cp.StrContactEmail, cp.StrCountry, DataDir.Name, dsIn, deEff, reg_Ac)
            thread.Start()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the lookup yields rows; an exception leaves the initial False as the
    ''' result.
    ''' </summary>
    Private Function ExistCompanyTable() As Boolean
        ExistCompanyTable = False
        Try
            Dim dsCompanyProfile As DataSet
            Dim sbSQLLookupCompanyProfile As New StringBuilder()
            sbSQLLookupCompanyProfile.Append(re.StringLiteral_3292)
            dsCompanyProfile = Common.SelectCommand(oDBEngine, sbSQLLookupCompanyProfile.ToString, True)
            If Common.IsDataSetHasRows(dsCompanyProfile) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Builds one user from the default user and password settings and one group tied to that same
    ''' user ID. Both rows are marked Added under CurrentCompanyID and saved together in a single
    ''' Save call. The function returns True only when Save returns the expected literal, and False
    ''' on any other result or exception.
    ''' </summary>
    Private Function CreateEmptyTable() As Boolean
        Try
            Dim groupRow As ClsUserManager.UserGroupTable
            Dim userRow As ClsUserManager.UserTable
            Dim objUserManager As New ClsUserManager(oDBEngine)

            userRow = New ClsUserManager.UserTable()
            userRow.StrUserID = My.Settings.default_user
            userRow.strUserPasswd = My.Settings.default_pass
            userRow.strDepartment = ""
            userRow.strRealName = re.StringLiteral_3293
            userRow.IntCompanyID = CurrentCompanyID
            userRow.strType = DataSetOperation.Added

            groupRow = New ClsUserManager.UserGroupTable()
            groupRow.srtGroupName = re.StringLiteral_3350
            groupRow.strUserID = My.Settings.default_user
            groupRow.intCompanyID = CurrentCompanyID
            groupRow.strType = DataSetOperation.Added

            objUserManager.AddUserRow(userRow)
            objUserManager.AddUserGroup(groupRow)
            If objUserManager.Save() = re.StringLiteral_3351 Then
                Return True
            End If
            CreateEmptyTable = False
        Catch ex As Exception
            CreateEmptyTable = False
        End Try

    End Function

    ''' <summary>
    ''' Checks name, company, email presence, email format and then country, in that order. The
    ''' first failure shows its message and returns False, so the user sees one error at a time. The
    ''' phone field is not checked.
    ''' </summary>
    Private Function ValidateCPData() As Boolean
        If txtName.Text.Trim = String.Empty Then
            XtraMessageBox.Show(re.StringLiteral_3294, re.StringLiteral_3295, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If txtCompany.Text.Trim = String.Empty Then
            XtraMessageBox.Show(re.StringLiteral_3296, re.StringLiteral_3297, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        If txtEmail.Text.Trim = String.Empty Then
            XtraMessageBox.Show(re.StringLiteral_3298, re.StringLiteral_3299, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Else
            If IsValidEMail(txtEmail.Text.Trim) = False Then
                XtraMessageBox.Show(re.StringLiteral_3300, re.StringLiteral_3301, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        End If

        If cmbCountry.Text.Trim = String.Empty Then
            XtraMessageBox.Show(re.StringLiteral_3302, re.StringLiteral_3303, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return True
    End Function
End Class
