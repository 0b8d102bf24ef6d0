' Builds a document picker for one report type. initDocumentSelector looks up the type's default
' document and adds a pre-checked radio for it, or for None when there is no default.
' RetrieveDocList then appends one radio per other document of that type to a shared group box and
' adds the box to the form. The Load handler places Ok and Cancel under that group box, so the
' list must be filled before the form is shown. Ok stores the checked radio's Name as the document
' id and Cancel stores 0, and callers read the outcome through GetDocID and the number of listed
' documents through GetCounter.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmDocSelector

    Dim rptDocList As New DataSet
    Dim rptAdapter As New SqlDataAdapter
    Dim xStart As Integer = 10
    Dim yStart As Integer = 10
    Dim radioItem As New System.Windows.Forms.RadioButton
    Dim groupBox As New System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Outcome read by the caller: 0 after Cancel, 1 for the default entry or direct print, -3 for
    ''' None, otherwise the chosen report_id.
    ''' </summary>
    Dim docID As Integer
    Dim radioBtn As New System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Layout cursor inside the group box: x stays fixed and y is the top of the next radio. It
    ''' grows by 17 after the default or None entry and by 20 after each listed document, so a
    ''' default plus two others sit at 30, 47 and 67.
    ''' </summary>
    Dim x As Integer = 10
    Dim y As Integer = 30
    ''' <summary>
    ''' Counts only the documents added by RetrieveDocList, not the default or None entry.
    ''' </summary>
    Private counter As Integer = 0
    Dim btnOk As New BaseButton
    Dim btnCancel As New BaseButton

    Public Sub New()
        InitializeComponent()
    End Sub

    Function GetCounter() As Integer
        Return counter
    End Function

    Sub RetrieveDocList(ByVal report_type As String, ByVal exclude As String)

        Common.ApplyDefaultSkin(Me)

        ' The documents of this type other than the exclude value (the default, listed above them)
        ' are listed, in name order.
        Dim retrieve_report_doc_list_query As String = "SELECT rpt.report_id, rpt.document FROM report AS rpt WHERE (rpt.type = @report_type) AND (rpt.document <> @exclude) ORDER BY rpt.document"
        Dim reports As SqlDataReader
        Dim r_name As String
        Dim r_id As Integer

        Try
            DBConnection.OpenDB()
            rptAdapter.SelectCommand = New SqlClient.SqlCommand(retrieve_report_doc_list_query, DBConnection.DBConnection)
            ' A null type or exclude value is sent as an empty string.
            rptAdapter.SelectCommand.Parameters.AddWithValue("@report_type", If(report_type, String.Empty))
            rptAdapter.SelectCommand.Parameters.AddWithValue("@exclude", If(exclude, String.Empty))
            reports = rptAdapter.SelectCommand.ExecuteReader
            With reports
                r_name = String.Empty
                While .Read
                    r_name = .Item("document")
                    r_id = .Item("report_id")
                    ' The radio's Name holds the report id as text, and GetSelectedOption turns it
                    ' back into the id.
                    radioItem = AddRadioItem(r_name, r_id)
                    radioItem.Location = New Point(x, y)
                    y = y + 20
                    groupBox.Controls.Add(radioItem)
                    counter += 1
                End While
                groupBox.Location = New Point(xStart, yStart)
                groupBox.Name = "group_box"
                groupBox.Text = "Select document"
                MyBase.Controls.Add(groupBox)
                Me.MaximizeBox = False
                .Close()
            End With
        Catch ex As Exception
            ' Errors are only shown to the user. If the query fails, the group box is not added to
            ' the form, but the adapter is still disposed and the connection closed below.
            MsgBox(ex)
        End Try

        rptAdapter.Dispose()
        DBConnection.CloseDB()

    End Sub

    Function AddButton(ByVal buttonName As String, ByVal buttonText As String) As System.Windows.Forms.Button
        Dim button As New System.Windows.Forms.Button
        button.Location = New Point(xStart, yStart + 10)
        button.Name = buttonName
        button.Text = buttonText
        button.AutoSize = True
        Return button
    End Function

    Function AddGroupBox(ByVal radioItem As System.Windows.Forms.RadioButton) As System.Windows.Forms.GroupBox
        Dim gBox As New System.Windows.Forms.GroupBox
        gBox.Location = New Point(xStart, yStart)
        gBox.Controls.Add(radioItem)
        Return gBox
    End Function

    Function AddRadioItem(ByVal radioName As String, ByVal report_id As Integer) As System.Windows.Forms.RadioButton
        Dim rBtn As New System.Windows.Forms.RadioButton
        ' The Integer id is converted implicitly to its decimal text.
        rBtn.Name = report_id
        rBtn.Text = radioName
        Return rBtn
    End Function

    Function GetDocID() As Integer
        Return docID
    End Function

    Sub SetDocID(ByVal id As Integer)
        docID = id
    End Sub

    Sub initDocumentSelector(ByVal doc As String, ByVal DirectPrintDefaultDocument As Boolean)
        Dim default_doc As String = ""

        Dim another_radioBtn As New System.Windows.Forms.RadioButton

        default_doc = GetDefaultDocument(doc, DBConnection)

        ' Direct print skips the picker and selects the default as id 1. An empty default falls
        ' through to the picker with None checked.
        If DirectPrintDefaultDocument AndAlso Common.GetString(default_doc).Trim <> String.Empty Then
            SetDocID(1)
        Else
            ' A Nothing result from the lookup compares equal to "" in VB, so it also produces the
            ' None entry.
            If Not default_doc = "" Then
                ' "1" marks the default entry (the id the previews read as the default document,
                ' as direct print sets it) and "-3" marks None. GetSelectedOption returns
                ' whichever is checked as the id.
                another_radioBtn.Name = "1"
                another_radioBtn.Text = default_doc + " (Default)"
                another_radioBtn.AutoSize = True
                another_radioBtn.Checked = True
                another_radioBtn.Location = New Point(x, y)
                y = y + 17
                groupBox.Controls.Add(another_radioBtn)
            Else
                another_radioBtn.Name = "-3"
                another_radioBtn.Text = "None"
                another_radioBtn.AutoSize = True
                another_radioBtn.Checked = True
                another_radioBtn.Location = New Point(x, y)
                y = y + 17
                groupBox.Controls.Add(another_radioBtn)
            End If

            ' The default's name is passed as the exclude value, so it is not listed a second
            ' time; with None the exclude is empty.
            RetrieveDocList(doc, default_doc)

        End If

    End Sub

    Function GetDefaultDocument(ByVal doctype As String, ByVal dbset As DBsetting) As String

        Dim default_doc As String = ""
        Dim comm As New SqlCommand
        Dim sqldelete As String
        Dim sql As String
        Dim Ok As Integer = 0

        ' Reads the name of the report whose id is the type's default_document_id. The subquery
        ' yields null when no report has that id.
        sql = "select (select report.document from report where report.report_id = report_setting.default_document_id) as default_doc from report_setting where report_type = @doctype"
        ' Rows whose default id is 0 are removed for every report type before the lookup, not just
        ' for this one.
        sqldelete = "delete from report_setting where report_setting.default_document_id = 0"
        comm.Parameters.AddWithValue("@doctype", If(doctype, String.Empty))

        ' Every failure is swallowed, and the function returns whatever name was read so far, or
        ' the initial empty string.
        Try

            dbset.OpenDB()
            comm.CommandType = CommandType.Text
            comm.Connection = dbset.DBConnection
            comm.CommandText = sqldelete
            comm.ExecuteNonQuery()

            comm.CommandText = sql
            Ok = comm.ExecuteNonQuery()
            default_doc = comm.ExecuteScalar

            If Ok = -1 Then
                comm.CommandText = "insert into report_setting (report_type, default_document_id) values (@doctype, 0)"
                comm.ExecuteNonQuery()
                dbset.CloseDB()
                comm.Dispose()
                comm = Nothing
            End If

            comm.CommandText = "update report_setting set default_document_id = 0 where report_setting.default_document_id is null"
            comm.ExecuteNonQuery()
            dbset.CloseDB()
            comm.Dispose()
        Catch ex As Exception
        End Try

        Return default_doc

    End Function

    Private Sub InitializeDocSelector(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Common.ApplyDefaultSkin(Me)

        groupBox.AutoSize = True
        ' Buttons are placed 15 pixels below the group box's height. The group box must therefore
        ' already hold its radios when Load runs, or the buttons land near the top of the form.
        btnOk.Location = New Point(groupBox.Left, ((groupBox.Height) + 15))
        btnOk.AutoSize = True
        btnOk.Text = "Ok"
        btnCancel.Location = New Point(((groupBox.Right) - (btnCancel.Width)), ((groupBox.Height) + 15))
        btnCancel.AutoSize = True
        btnCancel.Text = "Cancel"

        AddHandler btnOk.Click, AddressOf GetSelectedOption
        AddHandler btnCancel.Click, AddressOf CloseDocSelector

        Me.Controls.Add(btnCancel)
        Me.Controls.Add(btnOk)

        Me.AutoSize = True
    End Sub

    Private Sub GetSelectedOption(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Radios sharing one group box are mutually exclusive, so at most one is checked. The loop
        ' reuses the radioBtn field as its variable, and the checked radio's Name text is
        ' converted to the integer id.
        For Each radioBtn In groupBox.Controls
            If radioBtn.Checked Then
                SetDocID(radioBtn.Name)
                Me.Close()
            End If
        Next
    End Sub

    Public Sub CloseDocSelector(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' 0 tells the caller the picker was cancelled.
        SetDocID(0)
        Me.Close()
    End Sub

End Class
