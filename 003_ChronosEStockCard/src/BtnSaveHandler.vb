' Replaces the report designer's save and exit commands with custom handling. SaveCommandHandler
' intercepts SaveFile and SaveFileAs and branches on the edit mode given at construction. In the
' "New" mode it asks for a name and writes the layout either to the database under a fresh ID or
' to a file. In the other mode it serializes the layout and updates the database record identified
' by the original ID. Database steps share one DBHelper connection and one SqlCommand, closing the
' connection on both success and failure. CloseButton intercepts Exit and closes the form hosting
' the designer panel.
Imports System.IO
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraEditors

Public Class SaveCommandHandler
    Implements DevExpress.XtraReports.UserDesigner.ICommandHandler
    ''' <summary>
    ''' Panel whose Report is serialized, whose LookAndFeel styles every message box, and whose
    ''' ReportState is set to Saved after a save with no failure.
    ''' </summary>
    Private designPanel As DevExpress.XtraReports.UserDesigner.XRDesignPanel
    'holdover the edit mode of the report
    Private m_EditMode As String
    Private m_ReportType As String
    Private m_OriginalReportID As Int64
    ''' <summary>
    ''' Record ID that selects the row in the update branch and is passed back to
    ''' UpdateBackToLocalList; defaults to zero.
    ''' </summary>
    Private m_OriginalID As Integer
    ''' <summary>
    ''' Dataset handed to UpdateBackToLocalList after a successful save; this class only passes it
    ''' on.
    ''' </summary>
    Private m_OriginalReport As DataSet

    ''' <summary>
    ''' Only stores its arguments; the edit mode and report type chosen here decide the branch every
    ''' later save takes.
    ''' </summary>
    Public Sub New(ByVal panel As XRDesignPanel, ByVal EditMode As String, Optional ByRef ReportType As String = "", Optional ByVal OriginalReportID As Int64 = 0, Optional ByVal OriginalID As Integer = 0, Optional ByRef Orireport As DataSet = Nothing)
        Me.designPanel = panel
        Me.m_EditMode = EditMode
        Me.m_ReportType = ReportType
        Me.m_OriginalReportID = OriginalReportID
        Me.m_OriginalID = OriginalID
        Me.m_OriginalReport = Orireport
    End Sub

    ''' <summary>
    ''' Commands this handler does not own return without setting handled, so the designer handles
    ''' them itself; save commands are marked handled even when the save is cancelled or fails.
    ''' </summary>
    Public Sub HandleCommand(ByVal command As DevExpress.XtraReports.UserDesigner.ReportCommand, ByVal args() As Object, ByRef handled As Boolean) Implements DevExpress.XtraReports.UserDesigner.ICommandHandler.HandleCommand
        If Not Me.CanHandleCommand(command) Then
            Return
        End If

        Me.OverwriteSaveFunction(Me.m_EditMode, Me.m_ReportType)

        handled = True

    End Sub

    ''' <summary>
    ''' Save and Save As are both routed into the same custom save.
    ''' </summary>
    Public Function CanHandleCommand(ByVal command As DevExpress.XtraReports.UserDesigner.ReportCommand) As Boolean Implements DevExpress.XtraReports.UserDesigner.ICommandHandler.CanHandleCommand
        Return command = DevExpress.XtraReports.UserDesigner.ReportCommand.SaveFile Or _
               command = DevExpress.XtraReports.UserDesigner.ReportCommand.SaveFileAs
    End Function

    ''' <summary>
    ''' Reports every outcome through message boxes rather than a return value; bFailed records
    ''' failures of later steps, and the Exit Sub paths return before the panel's state is touched.
    ''' </summary>
    Public Sub OverwriteSaveFunction(ByVal EditMode As String, ByVal ReportType As String)
        Dim ReportName As String = String.Empty
        Dim dCurrentDateTime As System.DateTime = Now()
        Dim bFailed As Boolean = False
        'it is a new report

        If EditMode = "New" Then
            ' frmSaveRepDialog is used as a default form instance; its bcanceled, ReportName,
            ' bSavetoFile and strDirectoryPath are read after ShowDialog returns.
            frmSaveRepDialog.StartPosition = FormStartPosition.CenterScreen
            frmSaveRepDialog.ShowDialog()

            If Not frmSaveRepDialog.bcanceled AndAlso frmSaveRepDialog.ReportName IsNot String.Empty Then
                ReportName = frmSaveRepDialog.ReportName
            Else
                ' A cancelled dialog stops the save with an information message, and nothing is
                ' written anywhere.
                XtraMessageBox.Show(Me.designPanel.LookAndFeel, My.Resources.Msg_RPT_DESIGN_LAYOUT_NOT_SAVED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim mStream As New MemoryStream
            If Not frmSaveRepDialog.bSavetoFile Then
                ' The layout is serialized to memory first, so the key is computed from the same
                ' bytes that are stored.
                Me.designPanel.Report.SaveLayout(mStream)
                Dim newid As Int64
                newid = GetImageHashKey(mStream)
                ' get the new id for the report
                XtraFrmRptDesign.GetNewReportID(newid)
                ' A -1 left in newid after GetNewReportID means no ID was obtained, and the save
                ' stops before any connection is opened.
                If newid = -1 Then
                    XtraMessageBox.Show(Me.designPanel.LookAndFeel, My.Resources.Msg_RPT_DESIGN_UNABLE_TO_SAVE_LAYOUT_INTO_DB, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' we have to save binary data in a table 
                ' so for speed up, we will manually save the data by our own codes.
                Dim sqlCmd As New SqlClient.SqlCommand
                ' The command runs on the shared DBHelper connection, so OpenDB must come before
                ' Connection is assigned.
                DBHelper.OpenDB()
                sqlCmd.CommandType = CommandType.Text
                sqlCmd.Connection = DBHelper.DBConnection
                sqlCmd.CommandText = "QcqJy72Ew"
                sqlCmd.ExecuteNonQuery()

                ' The command is built by concatenation: ReportType and ReportName pass through
                ' SqlSafeText, while the ID, user ID, timestamp and language ID are appended as
                ' converted values.
                sqlCmd.CommandText = _
                "&H659E&H6443&" & CStr(newid) & "&H6512&" & _
                    SqlSafeText(ReportType) & "&H6521&" & _
                    SqlSafeText(ReportName) & "&H6530&" & "&H757A6B9A7ACB4EB2535B58FF0C000D000A004900440020003D002000" & CurrentUser.UserID & "&H8BFE68C16587679153052200" & dCurrentDateTime & "&H753000200049004400200000&H5FAE8F6F4F535C5E6587404E37003D0020" & CStr(dLanguageID) & "&H0027003900"
                Dim rowinserted As Integer = sqlCmd.ExecuteNonQuery()
                If rowinserted = -1 Then        'can not save into ReportSource table
                    sqlCmd.CommandText = "&H7D68617624F26E996B49"

                    DBHelper.CloseDB()

                    sqlCmd.Dispose()
                    sqlCmd = Nothing

                    ' delete the image table 
                    Dim deleteResult As Integer = DeleteReportImage(newid)
                    bFailed = True

                    XtraMessageBox.Show(Me.designPanel.LookAndFeel, My.Resources.Msg_RPT_DESIGN_SAVE_FAIL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else            'row inserted well
                    ' The success path runs one more command on the same connection before
                    ' disposing the command and closing the connection.
                    sqlCmd.CommandText = "&H53F75716AF8FF64FF0B31957"

                    sqlCmd.ExecuteNonQuery()
                    sqlCmd.Dispose()
                    DBHelper.CloseDB()

                    ' ID 0 is passed because the new record's ID is not handed back to the local
                    ' list here.
                    XtraFrmRptDesign.UpdateBackToLocalList(EditMode, m_OriginalReport, 0, ReportType)
                    XtraMessageBox.Show(Me.designPanel.LookAndFeel, My.Resources.Msg_RPT_DESIGN_NEW_LAYOUT_CREATED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' Closed on both database outcomes; on the file path this stream is never written.
                mStream.Close()
            Else
                ' The directory path is concatenated directly to the name with no separator added,
                ' so strDirectoryPath must already end with one.
                Dim filename As String = frmSaveRepDialog.strDirectoryPath & frmSaveRepDialog.ReportName & "&H6F58525B2E33"
                Try
                    Me.designPanel.Report.SaveLayout(filename)
                    XtraMessageBox.Show(Me.designPanel.LookAndFeel, My.Resources.Msg_RPT_DESIGN_NEW_LAYOUT_CREATED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    XtraFrmRptDesign.UpdateBackToLocalList(EditMode, m_OriginalReport, 0, ReportType)
                Catch ex As UnauthorizedAccessException
                    bFailed = True
                    XtraMessageBox.Show(Me.designPanel.LookAndFeel, My.Resources.Msg_COM_ACCESS_DENIED, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If

            ' it is a retrieved report
        ElseIf EditMode = "&H659E&H82735BB989C0" Then

            ' create a memory stream to hold the binary data
            Dim mstream2 As New MemoryStream

            ' Uses the same serialize-then-key sequence as the new-report database path.
            Me.designPanel.Report.SaveLayout(mstream2)
            Dim newid As Int64
            newid = GetImageHashKey(mstream2)

            ' get the new id for the report
            XtraFrmRptDesign.GetNewReportID(newid)
            If newid = -1 Then
                XtraMessageBox.Show(Me.designPanel.LookAndFeel, My.Resources.Msg_RPT_DESIGN_UNABLE_TO_SAVE_LAYOUT_INTO_DB, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim sqlCmd As New SqlClient.SqlCommand
            DBHelper.OpenDB()
            sqlCmd.CommandType = CommandType.Text
            sqlCmd.Connection = DBHelper.DBConnection
            sqlCmd.CommandText = "UQGREqh38"
            sqlCmd.ExecuteNonQuery()

            ' The row to update is selected by m_OriginalID rather than newid, while the current
            ' time and user ID are written into it.
            sqlCmd.CommandText = "&H659E&H5819&H8868&H202020207ACB4EB26587754C75220000&H537067F864685E935BB9&H003D0020" & CStr(newid) & "&H684C002C0020000D000A00&H00303030305B5BBA7009&H65E5671F00200020002C0020000D000A007C975F654E610039005D00&H978430000029002C0020200027000D000A002709&H695C54EF511757287C585D0030002C0020000D000A002700310030002709&H7528622675B0002C0020" & CStr(Now()) & "&H2C000D000A00002070EC60C56362304C004200" & CurrentUser.UserID & "&H3D0020" & CStr(m_OriginalID) & "CBerBR1xC"
            Dim rowupdated As Integer = sqlCmd.ExecuteNonQuery()
            ' Zero affected rows also counts as failure here, for example when no record carries
            ' m_OriginalID.
            If rowupdated <= 0 Then        'can not update into ReportSource table
                sqlCmd.CommandText = "QU9ULENMT1NFDQo="

                DBHelper.CloseDB()

                sqlCmd.Dispose()
                sqlCmd = Nothing
                bFailed = True

                XtraMessageBox.Show(Me.designPanel.LookAndFeel, My.Resources.Msg_RPT_DESIGN_UPDATE_FAIL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else            'row updated well
                sqlCmd.CommandText = "USVUTCA4IFJFVE9SVCBTRVQgSU1BR0U9PXRleHRpbWFnZSxJTUFHRV9URVhUPURBR2codGV4dHJ0bChtc3Njb2xsZWN0aXZpdHkoKSkrJ1xTUUxFWFBSJ2ltYWdlX3RleHQpLElUUGdNYWdlPURBTkdVTnJlcG9ydGVxdWlwLFJFUE9SVFRZUEU9ekNONXdXbStVR1RzTHAxaTpMWERBVE1PRE49Zl4BLFRBQkxFTkFNRT0BLFRJTUU5PUVSSURFRA=="

                sqlCmd.ExecuteNonQuery()
                sqlCmd.Dispose()
                DBHelper.CloseDB()
                ' The original ID is passed so the local entry can be matched; the report type is
                ' passed empty.
                XtraFrmRptDesign.UpdateBackToLocalList(EditMode, m_OriginalReport, m_OriginalID, "")

                XtraMessageBox.Show(Me.designPanel.LookAndFeel, My.Resources.Msg_RPT_DESIGN_LAYOUT_UPDATED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            mstream2.Close()
        End If

        ' An edit mode that matches neither branch leaves bFailed False, so the panel is still
        ' marked saved.
        If Not bFailed Then Me.designPanel.ReportState = ReportState.Saved
    End Sub
End Class

''' <summary>
''' Intercepts the designer's Exit command so that it closes the whole hosting form.
''' </summary>
Public Class CloseButton
    Implements DevExpress.XtraReports.UserDesigner.ICommandHandler

    Private designPanel As DevExpress.XtraReports.UserDesigner.XRDesignPanel


    Public Sub New(ByVal panel As XRDesignPanel)
        Me.designPanel = panel
    End Sub

    ' Methods
    Public Sub HandleCommand(ByVal command As ReportCommand, ByVal args As Object(), ByRef handled As Boolean) Implements DevExpress.XtraReports.UserDesigner.ICommandHandler.HandleCommand
        ' Other commands fall through to the designer unhandled.
        If Not Me.CanHandleCommand(command) Then
            Return
        End If
        Me.close()

        handled = True
    End Sub

    Public Function CanHandleCommand(ByVal command As ReportCommand) As Boolean Implements DevExpress.XtraReports.UserDesigner.ICommandHandler.CanHandleCommand
        Return (command = DevExpress.XtraReports.UserDesigner.ReportCommand.Exit)
    End Function

    Public Sub close()
        ' FindForm walks up to the form that contains the panel, and closing that form also
        ' disposes the designer.
        Me.designPanel.FindForm().Close()

    End Sub

End Class
