' Fills and clears the company profile form and removes stock-costing data for the current
' company. LoadProfiles picks the path by mode. In View or Delete it may wipe the Company table
' and then read the key=value company file through LoadProfile. New, Edit and Reuse pull saved
' details through LoadStateCountryList using FocusedRow. LoadProfiles enables the delete button in
' Delete mode; that button asks the user to confirm, calls DeleteProfile, and ends the application
' when it succeeds. Shared state includes the photo path and dirty flag, the global objdb
' connection, g_intCoyID and m_dicCoyProfileList.
#Region "Imports"

Imports DXSERIAL = DevExpress.Utils.Serializing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports System.IO
Imports DevExpress.XtraEditors.Repository
Imports eStockCardCustomReport
Imports DevExpress.Utils
Imports System.Math
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider

Imports System.IO.File
Imports DevExpress.Skins

#End Region

Partial Public Class XtraFrmCompanyProfile
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"
    ''' <summary>
    ''' Value returned by the Canceled property; as a Boolean field it starts as False.
    ''' </summary>
    Private m_canceled As Boolean

    ''' <summary>
    ''' Trimmed Note column of the loaded company detail, set only when Note is non-empty; a later
    ''' load with an empty Note keeps the previous path.
    ''' </summary>
    Private m_strPhotoPath As String
    ''' <summary>
    ''' Set to True whenever PicLogo's value changes; nothing in this code resets it.
    ''' </summary>
    Private m_blnIsPhotoDirty As Boolean
    ''' <summary>
    ''' When True, View and Delete modes may clear the Company table and then refill the form from
    ''' the company file; when False those modes only set the title.
    ''' </summary>
    Private m_blnIsUseSWPreloadData As Boolean

#End Region

#Region "Local Methods"

    ''' <summary>
    ''' Reads the company file named in the app settings line by line and copies each recognised
    ''' key's value into its field. If the file is missing nothing changes, and fields whose key is
    ''' absent keep their current text. A read error is shown in a message box and stops the load at
    ''' that line.
    ''' </summary>
    Private Sub LoadProfile()
        Dim strFile As String

        Try
            If My.Computer.FileSystem.FileExists(g_objAppSetting.g_CompanyFileName) Then

                ' Using closes the reader even when a line throws, so the explicit Close below is
                ' only reached on a normal end of file.
                Using objReader As New System.IO.StreamReader(g_objAppSetting.g_CompanyFileName)

                    ' The loop ends only through the Nothing check after the If chain. At end of
                    ' file ReadLine returns Nothing, and InStr on Nothing returns 0, so no branch
                    ' runs before the exit.
                    Do While True
                        'read each line, ensuring not nothing
                        strFile = objReader.ReadLine()

                        ' Keys are found anywhere in the line, not only at its start, and the
                        ' first matching ElseIf wins, so each line fills at most one field. Split
                        ' on '=' keeps element 1: 'PostCode= 12345 ' gives '12345', while a value
                        ' holding another '=' keeps only the part before it. If a key appears
                        ' twice, the later line overwrites the earlier value.
                        If InStr(strFile, "CompanyName=") <> 0 Then 'For each line, has the word, extract everything behind the "=" sign
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtcompanyName.Text = _strA(1).Trim
                            Else
                                Me.txtcompanyName.Text = ""
                            End If

                        ElseIf InStr(strFile, "Address1=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtAddress1.Text = _strA(1).Trim
                            Else
                                Me.txtAddress1.Text = ""
                            End If

                        ElseIf InStr(strFile, "Address2=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtAddress2.Text = _strA(1).Trim
                            Else
                                Me.txtAddress2.Text = ""
                            End If

                        ElseIf InStr(strFile, "Address3=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtAddress3.Text = _strA(1).Trim
                            Else
                                Me.txtAddress3.Text = ""
                            End If

                        ElseIf InStr(strFile, "Address4=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtAddress4.Text = _strA(1).Trim
                            Else
                                Me.txtAddress4.Text = ""
                            End If

                        ElseIf InStr(strFile, "City=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtCity.Text = _strA(1).Trim
                            Else
                                Me.txtCity.Text = ""
                            End If

                        ElseIf InStr(strFile, "StateName=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.cmbState.EditValue = _strA(1).Trim
                            Else
                                Me.cmbState.EditValue = String.Empty
                            End If
                        ElseIf InStr(strFile, "CountryName=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.cmbCountry.EditValue = _strA(1).Trim
                            Else
                                Me.cmbCountry.EditValue = ""
                            End If

                        ElseIf InStr(strFile, "ContactPerson=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtContactPerson.Text = _strA(1).Trim
                            Else
                                Me.txtContactPerson.Text = ""
                            End If

                        ElseIf InStr(strFile, "PhoneNo1=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                ' PhoneNo1 fills only the number box here; its prefix comes from
                                ' the separate PhoneStart key, whereas LoadStateCountryList splits
                                ' one stored PhoneNo1 value into both boxes.
                                Me.txtPhoneNo.Text = _strA(1).Trim
                            Else
                                Me.txtPhoneNo.Text = ""
                            End If


                        ElseIf InStr(strFile, "Position=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtPosition.Text = _strA(1).Trim
                            Else
                                Me.txtPosition.Text = ""
                            End If

                        ElseIf InStr(strFile, "PostCode=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtPostCode.Text = _strA(1).Trim
                            Else
                                Me.txtPostCode.Text = ""
                            End If

                        ElseIf InStr(strFile, "PhoneStart=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtPhoneStart.Text = _strA(1).Trim
                            Else
                                Me.txtPhoneStart.Text = ""
                            End If

                        ElseIf InStr(strFile, "FaxStart1=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtfaxStart.Text = _strA(1).Trim
                            Else
                                Me.txtfaxStart.Text = ""
                            End If

                        ElseIf InStr(strFile, "FaxNo1=") <> 0 Then
                            ' Fax prefix and number are likewise read from the separate keys
                            ' FaxStart1 and FaxNo1.
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtFaxNo.Text = _strA(1).Trim
                            Else
                                Me.txtFaxNo.Text = ""
                            End If

                        ElseIf InStr(strFile, "Email=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtEmail.Text = _strA(1).Trim
                            Else
                                Me.txtEmail.Text = ""
                            End If

                        ElseIf InStr(strFile, "CompanyURL=") <> 0 Then
                            Dim _strA() As String = strFile.Split("=")
                            If _strA.Length > 1 Then
                                Me.txtCompanyURL.Text = _strA(1).Trim
                            Else
                                Me.txtCompanyURL.Text = ""
                            End If

                        End If

                        If strFile Is Nothing Then

                            'until end
                            Exit Do
                        End If
                    Loop
                    objReader.Close()
                End Using
            End If

        Catch ex As Exception
            ' The message box is the only failure signal; the caller cannot tell a failed load
            ' from a missing file.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the title and fills the fields for the given mode ("View", "Delete", "New", "Edit" or
    ''' "Reuse"). Any other value leaves the form unchanged.
    ''' </summary>
    Private Sub LoadProfiles(ByVal intAction As String)

        Select Case intAction
            Case "View", "Delete"
                Me.Text = My.Resources.String_XtraFrmCompanyProfile_New_Company_Profile_Text

                ' The Company wipe and file load happen only with preload data enabled; otherwise
                ' the form keeps whatever values it already has.
                If m_blnIsUseSWPreloadData = True = True Then
                    Dim ds As DataSet
                    ' Only the row count of the first table matters. This method has no Try block,
                    ' so a lookup failure propagates to the caller.
                    ds = Common.LookupUOM(objdb, 1, False)

                    If ds.Tables(0).Rows.Count > 0 Then
                        'with data need to recreate utility records again
                        objdb.OpenDB()

                        Dim SQLCmd As SqlCommand
                        SQLCmd = New SqlCommand

                        SQLCmd.Connection = objdb.DBConnection
                        SQLCmd.CommandType = CommandType.Text
                        ' Deletes every row of Company with no filter, using objdb's shared
                        ' connection, before the form is refilled from the company file.
                        SQLCmd.CommandText = "Delete from Company"

                        SQLCmd.ExecuteNonQuery()

                        objdb.CloseDB()
                    End If

                    ' Runs whether or not rows were deleted, so in this branch the form shows the
                    ' file contents.
                    LoadProfile()
                End If

                ' In "Delete" mode the delete button is enabled, so the profile can be deleted
                ' from this view.
                If intAction = "Delete" Then
                    Me.cmdDeleteProfile.Enabled = True
                End If

            Case "New"
                Me.Text = My.Resources.String_XtraFrmCompanyProfile_New_Company_Profile_Text

                ' New clears only code and name; the other fields are then overwritten by any
                ' non-empty stored details of the focused row.
                Me.txtcompanyCode.Text = String.Empty
                Me.txtcompanyName.Text = String.Empty
                ' LoadStateCountryList reads FocusedRow("ID"), so a profile row must be
                ' set even for "New".
                LoadStateCountryList()

            Case "Edit", "Reuse"
                If intAction = "Edit" Then
                    Me.Text = My.Resources.String_XtraFrmCompanyProfile_Modify_Company_Profile_Text
                Else
                    Me.Text = My.Resources.String_XtraFrmCompanyProfile_Reuse_Company_Profile_Text
                End If

                ' "Edit" and "Reuse" need FocusedRow (the company list's row) with Code and Desc_1.
                ' The code is locked so the record key cannot change.
                Me.txtcompanyCode.Text = FocusedRow.Item("Code").ToString
                Me.txtcompanyCode.Enabled = False
                Me.txtcompanyName.Text = FocusedRow.Item("Desc_1").ToString
                Me.txtcompanyName.Enabled = True
                LoadStateCountryList()
                Me.txtCompanyURL.Focus()

        End Select


    End Sub
    ''' <summary>
    ''' Loads the focused company's saved details and copies each non-empty column into its field;
    ''' empty values leave the field as it was, so values loaded earlier survive. Only the first row
    ''' of the TABLE_NAME table is used, and nothing changes if that table has no rows.
    ''' </summary>
    Private Sub LoadStateCountryList()
        ' FocusedRow must be set and must have an ID column; otherwise this throws, and this
        ' method has no error handling.
        Dim ds As DataSet = moCompanyProfile.LookupCompanyDetail(FocusedRow.Item("ID"))
        If ds.Tables(TABLE_NAME).Rows.Count > 0 Then
            Dim dr As DataRow = ds.Tables(TABLE_NAME).Rows(0)
            If dr.Item("Address1").ToString <> String.Empty Then Me.txtAddress1.Text = dr.Item("Address1").ToString
            If dr.Item("Address2").ToString <> String.Empty Then Me.txtAddress2.Text = dr.Item("Address2").ToString
            If dr.Item("Address3").ToString <> String.Empty Then Me.txtAddress3.Text = dr.Item("Address3").ToString
            If dr.Item("Address4").ToString <> String.Empty Then Me.txtAddress4.Text = dr.Item("Address4").ToString
            If dr.Item("City").ToString <> String.Empty Then Me.txtCity.Text = dr.Item("City").ToString
            If dr.Item("State").ToString <> String.Empty Then cmbState.EditValue = dr.Item("State").ToString
            If dr.Item("Country").ToString <> String.Empty Then Me.cmbCountry.EditValue = dr.Item("Country").ToString
            If dr.Item("PostCode").ToString <> String.Empty Then Me.txtPostCode.Text = dr.Item("PostCode").ToString

            If dr.Item("PhoneNo1").ToString <> String.Empty Then
                ' PhoneNo1 is stored as prefix and number joined by the resource separator: part 0
                ' goes to txtPhoneStart, part 1 to txtPhoneNo, and any further parts are dropped.
                ' With no separator present, the whole value becomes the prefix and txtPhoneNo
                ' keeps its old text.
                Dim strA() As String = dr.Item("PhoneNo1").ToString.Split(My.Resources.String_NumFolder_Seperator.ToCharArray)
                If strA.Length > 0 Then Me.txtPhoneStart.Text = strA(0).ToString
                If strA.Length > 1 Then Me.txtPhoneNo.Text = strA(1).ToString
            End If

            If dr.Item("FaxNo1").ToString <> String.Empty Then
                ' Fax uses the same split, into txtfaxStart and txtFaxNo.
                Dim strA() As String = dr.Item("FaxNo1").ToString.Split(My.Resources.String_NumFolder_Seperator.ToCharArray)
                If strA.Length > 0 Then Me.txtfaxStart.Text = strA(0).ToString
                If strA.Length > 1 Then Me.txtFaxNo.Text = strA(1).ToString
            End If

            If dr.Item("ContactPerson").ToString <> String.Empty Then Me.txtContactPerson.Text = dr.Item("ContactPerson").ToString
            If dr.Item("Email").ToString <> String.Empty Then Me.txtEmail.Text = dr.Item("Email").ToString
            If dr.Item("Position").ToString <> String.Empty Then Me.txtPosition.Text = dr.Item("Position").ToString
            If dr.Item("CompanyURL").ToString <> String.Empty Then Me.txtCompanyURL.Text = dr.Item("CompanyURL").ToString
            ' The logo is only loaded when Note holds its id. Its bytes are looked up by RecGUID,
            ' which must convert to Int64 or this throws.
            If dr.Item("Note").ToString <> String.Empty Then
                m_strPhotoPath = dr.Item("Note").ToString.Trim
                Dim bytes As Byte() = LoadImage(Convert.ToInt64(dr.Item("RecGUID").ToString))
                ' If LoadImage returns Nothing, the logo already shown stays in place.
                If bytes IsNot Nothing Then
                    ' Image.FromStream needs its stream to stay open for the image's lifetime, so
                    ' ms must not be disposed while PicLogo shows the image.
                    Dim ms As New MemoryStream(bytes)
                    Dim _img As Image = Image.FromStream(ms)
                    Me.PicLogo.Image = _img
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the apostrophe key (Chr(39)) as handled so it never reaches the URL box; all other
    ''' keys type normally. Text pasted into the box does not pass through this handler.
    ''' </summary>
    Private Sub txtCompanyURL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Exposes m_canceled to the code that opened the form.
    ''' </summary>
    Public ReadOnly Property Canceled() As Boolean
        Get
            Return m_canceled
        End Get
    End Property

#End Region

#Region "Event Handlers"

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any value change, including clearing the picture, sets the dirty flag. Squeeze is applied
    ''' only when a value is present: it shows small images at full size and shrinks large ones to
    ''' fit while keeping their aspect ratio.
    ''' </summary>
    Private Sub PicLogo_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicLogo.EditValueChanged
        m_blnIsPhotoDirty = True
        If PicLogo.EditValue IsNot Nothing Then PicLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
    End Sub

    Private Sub cmdDeleteProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteProfile.Click

        Dim res As DialogResult
        ' No is the default button, so pressing Enter cancels the delete.
        res = XtraMessageBox.Show(LookAndFeel, _
                                  My.Resources.Msg_DelProfile, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

        If res = Windows.Forms.DialogResult.No Then Exit Sub
        ' With a g_intCoyID of 0 the delete is skipped without any message.
        If g_intCoyID = 0 Then Exit Sub

        ' DeleteProfile returns -1 on any error after showing its own message box, so no further
        ' message is needed here.
        If Me.DeleteProfile < 0 Then Exit Sub

        ' After a successful delete the user is told to restart. End then stops the whole
        ' application at once instead of closing this form, so FormClosing handlers do not run.
        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_Restart, _
        My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End

    End Sub
#End Region

#Region "Public Method"
    ''' <summary>
    ''' Removes cost records tied to sales deliveries and recounts the profile list totals for the
    ''' current company. It returns 0 when the final UPDATE runs and -1 if any step throws.
    ''' </summary>
    Public Function DeleteProfile() As Integer
        Dim intResult As Integer = -1
        Dim i As Integer

        Try

            Dim SQLCmd As SqlCommand
            SQLCmd = New SqlCommand

            ' This opens its own connection from objdb's connection string, and Using closes it.
            ' The 1200-second timeout allows each statement up to 20 minutes.
            Using con As New SqlConnection(objdb.DBConnectionString)
                If con.State <> ConnectionState.Open Then con.Open()
                SQLCmd.Connection = con
                SQLCmd.CommandTimeout = 1200

                ' TempDelCOGSSQL is created only if it is absent. An existing table is reused as
                ' it is, so its rows reflect the Stock data at the time it was first built.
                If IsTableExists(con, "TempDelCOGSSQL", False) = False Then
                    SQLCmd.CommandText = "Select * into TempDelCOGSSQL from Stock where StockGUID in " & _
                       "(select A.StockGUID from Stock A, Delivery B Where A.DocKey = B.DtlKey and B.SalesKey in (select DocKey from Sales )) "

                    SQLCmd.ExecuteNonQuery()
                End If

                ' Removes COGSSQL rows whose StockGUID is in the temp set, or whose MoveGUID
                ' matches a temp StockGUID that links through Delivery to a sales document.
                SQLCmd.CommandText = "Delete from COGSSQL Where StockGUID in (select StockGUID from TempDelCOGSSQL) or " & _
                                                    "MoveGUID In " & _
                    "(select B.StockGUID From Delivery A, TempDelCOGSSQL B Where A.Dtlkey = B.Dockey And A.SalesKey In (select DockEy From Sales) ) "
                SQLCmd.ExecuteNonQuery()

                ' The following UPDATE sets StorageSpaceUsed to this company's movement rows with
                ' stockRem 'Delivery', and DueDays to rows with stockRem 'Balance' and Description
                ' 'Sales'; isnull turns no result into 0. It targets the profile row whose DataSrv
                ' is the server name stored in m_dicCoyProfileList for g_intCoyID and whose DataDb
                ' is g_strDataDb. A missing dictionary key throws, which leads to a return of -1.
                If con.State <> ConnectionState.Open Then con.Open()

                'need to reset the profile list table
                SQLCmd.CommandText = "UPDATE " & g_strDataDb & My.Resources.String_DBCoyProfileList_TBL & _
                                         " SET StorageSpaceUsed=isnull((Select count(*) from " & g_strDataDb & My.Resources.String_DBMovement_TBL & " where CoyID= " & g_intCoyID & " And stockRem='Delivery'),0)" & ",DueDays=isnull(" & "(Select count(*) from " & g_strDataDb & My.Resources.String_DBMovement_TBL & " where CoyID= " & g_intCoyID & " And stockRem='Balance' And Description='Sales'),0)" & _
                                         " WHERE DataSrv=" & Chr(39) & m_dicCoyProfileList.Item(CInt(g_intCoyID)).ServerName & Chr(39) + _
                                         " and DataDb=" & Chr(39) & g_strDataDb & Chr(39)

                i = SQLCmd.ExecuteNonQuery()
                ' ExecuteNonQuery returns the number of rows updated, so zero matching profile
                ' rows still counts as success: i = 0 gives intResult 0.
                If i <> -1 Then intResult = 0
            End Using

        Catch ex As Exception
            ' The three statements run without a transaction, so if a later one throws, the
            ' earlier changes stay in the database while -1 is returned.
            MsgBox(ex.Message)
        End Try

        Return intResult

    End Function
#End Region

End Class
