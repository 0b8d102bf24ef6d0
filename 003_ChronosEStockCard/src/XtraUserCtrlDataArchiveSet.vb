' Shows the size of the eStockCardArchive database on a localized, skinned control.
' ReadDatabaseArchiveSize first checks the local SQL service, then connects the copy from
' DBsettingMain.Copy to the archive database, sums its file sizes and writes them to
' lblDatabaseSize, reporting where it stopped through ReadDatabaseStatus.
Imports DevExpress.XtraEditors
Imports System.Data

Partial Public Class XtraUserCtrlDataArchiveSet

    Private Sub XtraUserControl1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lc As clsChronosLocalization = New clsChronosLocalization(Me, False)
        lc.Localize()

        Call ApplyDefaultSkin(Me)
    End Sub

    Public Enum ReadDatabaseStatus
        Success
        DBNotFound
        Failed
        SQLServiceNotInstalledAtLocal
        CannotOpenConnToArchiveDB
    End Enum

    Public Function ReadDatabaseArchiveSize() As ReadDatabaseStatus
        Try
            ' An absent service makes reading Status throw, so both a stopped and an absent
            ' service yield SQLServiceNotInstalledAtLocal.
            Dim sc As New ServiceProcess.ServiceController(SQLServiceName)
            If Not sc.Status = ServiceProcess.ServiceControllerStatus.Running Then
                Return ReadDatabaseStatus.SQLServiceNotInstalledAtLocal
            End If
        Catch ex As Exception
            Return ReadDatabaseStatus.SQLServiceNotInstalledAtLocal
        End Try

        Dim dbsetting As DBsetting = DBsettingMain.Copy
        dbsetting.CloseDB()
        dbsetting.DatabaseName = "eStockCardArchive"

        ' Only SqlException maps to CannotOpenConnToArchiveDB; other exceptions reach the caller.
        Try
            dbsetting.LoginDB()
            dbsetting.OpenDB()
        Catch ex As SqlClient.SqlException
            Return ReadDatabaseStatus.CannotOpenConnToArchiveDB
        End Try

        Dim cmd As New SqlClient.SqlCommand

        cmd.CommandType = CommandType.Text
        cmd.Connection = dbsetting.DBConnection
        ' sysaltfiles sizes count 8 KB pages, so dividing by 128 gives megabytes: 12800 pages
        ' becomes 100. Each size is cast to BIGINT before summing so the sum cannot overflow int.
        cmd.CommandText = "SELECT CONVERT (FLOAT,SUM(CONVERT (BIGINT,SA.size)))/128 FROM dbo.sysaltfiles SA WHERE SA.dbid = DB_ID('eStockCardArchive')"
        Dim dr As SqlClient.SqlDataReader = Nothing
        Try
            dr = cmd.ExecuteReader
            dr.Read()

            If dr.HasRows And Not dr.IsDBNull(0) Then
                lblDatabaseSize.Text = dr.GetDouble(0).ToString()
            End If
        Finally
            If dr IsNot Nothing Then dr.Close()
            cmd.Dispose()

            dbsetting.CloseDB()
        End Try

        Return ReadDatabaseStatus.Success
    End Function

End Class
