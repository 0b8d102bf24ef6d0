' Runs the scheduler service in-process and checks what it writes to the database and disk.
' Arrange stores one plan row and three item hit rows. Each test then starts the service, waits,
' stops it and reads results through Scalar. The due-plan test polls for a backup history row for
' up to sixty seconds, while the not-due test waits a fixed three seconds and expects no output.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading
Imports TestSupport
Imports Xunit

''' <summary>
''' The scheduler service's pass as mono-service runs it: OnStart starts the worker, which reads the
''' backup plan 003 stores, and OnStop ends it. The database is the stand-in on LOCALHOST\ESTOCKCARD3.
''' </summary>
Public Class SchedulerServiceTests

    ''' <summary>
    ''' The subclass gives the tests public calls into the protected OnStart and OnStop, so the
    ''' service runs without a service controller.
    ''' </summary>
    Private Class TestService
        Inherits eStockCardSchedulerService.EStockCardSrvScheduler
        Public Sub StartService()
            OnStart(Nothing)
        End Sub
        Public Sub StopService()
            OnStop()
        End Sub
    End Class

    ''' <summary>
    ''' Opens a fresh connection per query and returns the first column of the first row, or Nothing
    ''' when there are no rows.
    ''' </summary>
    Private Shared Function Scalar(db As SqlServerStandIn, sql As String) As Object
        Using conn As New SqlConnection(db.ConnectionString())
            conn.Open()
            Using cmd As New SqlCommand(sql, conn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Stores a daily plan into folder starting at startTime, and the hits of two items.</summary>
    Private Shared Sub Arrange(db As SqlServerStandIn, folder As String, startTime As Date)
        Using conn As New SqlConnection(db.ConnectionString())
            conn.Open()
            Using cmd As New SqlCommand("INSERT tb_LogMethod (DestDirectory,AutomaticPlan,StatusID,StartTime,AutomaticType) VALUES (@DestDirectory,'0',1,@StartTime,1)", conn)
                cmd.Parameters.AddWithValue("@DestDirectory", folder)
                ' The start time is converted to text before it is bound, so the parameter is sent
                ' as a string rather than a date.
                cmd.Parameters.AddWithValue("@StartTime", CType(startTime, String))
                cmd.ExecuteNonQuery()
            End Using
            ' Hits as IN confirmation counts them: item I11 has 2 + 4, item I10 has 5, location A1 has 7.
            For Each hit As Object() In {New Object() {"A1", "I10", 5}, New Object() {"A1", "I11", 2}, New Object() {"B1", "I11", 4}}
                ' The quantity and company are fixed, and only the location, item and hit total
                ' vary across the three rows.
                Using cmd As New SqlCommand("INSERT INTO INV_Inventory (inv_locId, inv_itemId, inv_uom, Inv_HitTotal, inv_companyid, inv_qty) VALUES (@loc, @item, 'PCS', @hits, 1, 0)", conn)
                    cmd.Parameters.AddWithValue("@loc", hit(0))
                    cmd.Parameters.AddWithValue("@item", hit(1))
                    cmd.Parameters.AddWithValue("@hits", hit(2))
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DuePlan_WritesBackupAndRanks()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "s1-backup-" & Guid.NewGuid().ToString("N"))
        Using db As New SqlServerStandIn(browser:=True)
            ' Due now: the window runs from the start time to ten minutes after it.
            Dim startTime As Date = Now.AddMinutes(-1)
            ' Keeps the plan on the current day: at 00:00:30, one minute earlier falls on the
            ' previous day, so the start time is reset to today's midnight.
            If startTime.Date <> Today Then startTime = Today
            Arrange(db, folder, startTime)

            Dim svc As New TestService()
            svc.StartService()
            Dim deadline As Date = Now.AddSeconds(60)
            ' Stops waiting at the first history row, and the deadline makes a missed run fail the
            ' asserts instead of hanging.
            Do While CInt(Scalar(db, "SELECT COUNT(*) FROM tb_BackupHistory")) = 0 AndAlso Now < deadline
                Thread.Sleep(500)
            Loop
            svc.StopService()

            Assert.Single(Directory.GetFiles(folder, "*.bak"))
            Assert.Equal(folder, CStr(Scalar(db, "SELECT BackupDirectory FROM tb_BackupHistory")))
            ' The expected values follow from the seeded hits. I11 totals 2+4=6 against I10's 5,
            ' so it ranks 1 overall. At A1, I10's 5 beats I11's 2, so I11 ranks 2 there. A1 totals
            ' 5+2=7, which beats B1's 4.
            Assert.Equal(1, CInt(Scalar(db, "SELECT hit_rank FROM item_hit_rank WHERE item_code = 'I11'")))
            Assert.Equal(2, CInt(Scalar(db, "SELECT hit_rank FROM item_hitrank_perloc WHERE item_code = 'I11' AND lct_code = 'A1'")))
            Assert.Equal(7, CInt(Scalar(db, "SELECT hit_count FROM location_hit_rank WHERE hit_rank = 1")))
            Assert.Equal(2, CInt(Scalar(db, "SELECT COUNT(*) FROM item_hit_rank_archive")))
        End Using
        ' Drops pooled connections opened during the test once the database object has been
        ' disposed.
        SqlConnection.ClearAllPools()
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub PlanNotDue_WritesNothing()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "s1-backup-" & Guid.NewGuid().ToString("N"))
        Using db As New SqlServerStandIn(browser:=True)
            ' A start two hours ahead is outside the plan's window, so the worker reads the plan
            ' but should not act on it.
            Arrange(db, folder, Now.AddHours(2))

            Dim svc As New TestService()
            svc.StartService()
            Thread.Sleep(3000)
            svc.StopService()

            Assert.False(Directory.Exists(folder))
            Assert.Equal(0, CInt(Scalar(db, "SELECT COUNT(*) FROM tb_BackupHistory")))
            Assert.Equal(0, CInt(Scalar(db, "SELECT COUNT(*) FROM item_hit_rank")))
        End Using
        SqlConnection.ClearAllPools()
    End Sub

End Class
