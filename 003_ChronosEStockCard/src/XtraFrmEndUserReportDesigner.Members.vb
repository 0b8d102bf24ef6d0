Imports System.IO
Imports System.Data.SqlClient

''' <summary>
''' The names the end-user report designer's parts use: its session, modes, list columns, folders,
''' its layouts kept per user, and its layout store (RPT_DES_TB: REPORT_ID, REPORT_IMAGE; the list
''' entries in RPT_SAV_TB).
''' </summary>
Partial Public Class XtraFrmEndUserReportDesigner

#Region "Session"
    Private ReadOnly Property gc_objLEDBConnection As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Private ReadOnly Property gv_Company As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Private ReadOnly Property gv_User As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    Private ReadOnly Property gv_frmMain As XtraFrmMain
        Get
            Return MainForm
        End Get
    End Property

    ''' <summary>Folder of the report layouts kept as files (General Report, Design Template under it).</summary>
    Private ReadOnly Property gv_sReportSavingLocation As String
        Get
            Return AppPath & "\Reports"
        End Get
    End Property

    Private ReadOnly Property gc_sUserCurrentDateFormat As String
        Get
            Return g_DateFormat
        End Get
    End Property

    ''' <summary>The file-name dialog a new layout is saved under.</summary>
    Private ReadOnly Property ReportDesigner As XtraFrmEnterReportName
        Get
            Return SaveCommandHandler.frmSaveRepDialog
        End Get
    End Property
#End Region

#Region "Names"
    Public Const MODE_ADD As String = "Add"
    Public Const MODE_EDIT As String = "Update"
    ''' <summary>This program's id in the report list (SYS_ID).</summary>
    Private Const SYSID_ESTOCKCARD As Integer = 1
    Private Const gSystemID As Integer = SYSID_ESTOCKCARD
    ''' <summary>FOLDER of a report listed both as a file and in the database.</summary>
    Private Const FOLDER_BOTH As Integer = 1
    Private Const FOLDER_DESIGN_TEMPLATE As String = "Design Template\"
    Private Const YYYY_MM_DD_HH_NN_SS_DASH2 As String = "yyyy-MM-dd HH:mm:ss"

    ''' <summary>Keys of the screen's saved layouts.</summary>
    Private NotInheritable Class Constant
        Public NotInheritable Class scn
            Public Const End_User_Report_Designer As String = "XtraFrmEndUserReportDesigner"
            Public Const End_User_Report_Designer_Parameter As String = "XtraFrmEndUserReportDesigner_Parameter"
        End Class
    End Class

    ''' <summary>Columns of the report list.</summary>
    Private NotInheritable Class CN
        Public Const report_id As String = "report_id"
        Public Const report_type As String = "report_type"
        Public Const report_file_name As String = "report_file_name"
        Public Const id As String = "REPORTDATAID"
    End Class
    Private NotInheritable Class TN
        Public Const old_rpt_id As String = "old_rpt_id"
    End Class
    Private NotInheritable Class ReportType
        ''' <summary>A report made from a design template file.</summary>
        Public Const FromEmerge3_cs As String = "Template"
    End Class
    Private NotInheritable Class C
        Public Const REPORT_EXT As String = ".repx"
        Public Shared ReadOnly Property REPORT_PATH As String
            Get
                Return AppPath & "\Reports\"
            End Get
        End Property
    End Class
#End Region

#Region "Steps"
    Private Sub ShowGridLocalizeCaption(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Restore(target, key, userID, company)
    End Sub

    Private Sub SaveToGridLocalizeCaption(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Save(target, key, userID, company)
    End Sub

    Private Sub SaveToLayoutLocalizeCaption(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Save(target, key, userID, company)
    End Sub

    Private Sub General_KeepColumnData(ByVal target As Object, ByVal key As String, ByVal userID As String, ByVal company As Integer)
        UserLayoutFile.Save(target, key, userID, company)
    End Sub

    Private Function FixSingleQuotes(ByVal text As String) As String
        Return text.Replace("'", "''")
    End Function

    ''' <summary>The stored layout's bytes (empty when the id has none).</summary>
    Private Function GetReportImage(ByVal id As Long) As Byte()
        Dim cmd As New SqlCommand("SELECT REPORT_IMAGE FROM RPT_DES_TB WHERE REPORT_ID = @id", gDBSetting.DBConnection)
        cmd.Parameters.AddWithValue("@id", id)
        gDBSetting.OpenDB()
        Try
            Dim data As Object = cmd.ExecuteScalar()
            Return If(TypeOf data Is Byte(), CType(data, Byte()), New Byte() {})
        Finally
            gDBSetting.CloseDB()
            cmd.Dispose()
        End Try
    End Function

    ''' <summary>Stores a layout under the next free id and returns that id.</summary>
    Private Function SaveReportImage(ByVal stream As MemoryStream) As Long
        Dim cmd As New SqlCommand("SELECT COALESCE(MAX(REPORT_ID), 0) + 1 FROM RPT_DES_TB", gDBSetting.DBConnection)
        gDBSetting.OpenDB()
        Try
            Dim id As Long = CLng(cmd.ExecuteScalar())
            cmd.CommandText = "INSERT INTO RPT_DES_TB (REPORT_ID, REPORT_IMAGE) VALUES (@id, @image)"
            cmd.Parameters.AddWithValue("@id", id)
            cmd.Parameters.AddWithValue("@image", stream.ToArray())
            cmd.ExecuteNonQuery()
            Return id
        Finally
            gDBSetting.CloseDB()
            cmd.Dispose()
        End Try
    End Function

    ''' <summary>Takes a report out of the list (its entry no longer active); True when it was listed.</summary>
    Private Function GEN_SendDOReportDesignRequest(ByVal dbset As DBsetting, ByVal reportID As Long, ByVal company As Integer) As Boolean
        Dim cmd As New SqlCommand("UPDATE RPT_SAV_TB SET ACTIVE = '' WHERE REPORT_ID = @id AND SYS_ID = @sys", dbset.DBConnection)
        cmd.Parameters.AddWithValue("@id", reportID)
        cmd.Parameters.AddWithValue("@sys", gSystemID)
        dbset.OpenDB()
        Try
            Return cmd.ExecuteNonQuery() > 0
        Finally
            dbset.CloseDB()
            cmd.Dispose()
        End Try
    End Function

    ''' <summary>Position of the report's row in the list, -1 when it isn't listed.</summary>
    Private Function ReportDesign_GetRptID(ByVal reportID As Long) As Integer
        Dim rows As DataRowCollection = m_dsReport.Tables(0).Rows
        For i As Integer = 0 To rows.Count - 1
            If rows(i).RowState <> DataRowState.Deleted AndAlso rows(i)(CN.report_id).ToString = reportID.ToString Then Return i
        Next
        Return -1
    End Function
#End Region

End Class
