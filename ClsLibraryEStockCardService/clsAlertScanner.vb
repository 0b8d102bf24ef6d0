Imports System.Data.SqlClient
Imports System.Text

''' <summary>
''' The daily alert scan that the alert service (004) runs. It reads the alert events that the
''' alert module of eStockCard defines (tbl_Alert with its items, parameter and e-mail links), the
''' alert options (tbleStockAlertOption) and the item levels the alert module shows
''' (vw_ItemLevelAndShelfLife); it writes the alert messages the alert viewer lists
''' (alert_message_Inventory, alert_message_ShelfLife) and records in tbl_AlertSchedule that each
''' event was scanned today. The messages written by ScanAlertEvents are mailed by
''' SendAlertMsgToMailBox of the same instance.
''' </summary>
Public Class clsAlertScanner

    Private m_dbSet As DBsetting

    ''' <summary>Windows service name of the SQL Server instance the alerts live in.</summary>
    Public g_SQLServerServiceName As String = "MSSQL$" & General.g_DBInstanceName

    ''' <summary>
    ''' Uses the shared setting; the first object builds it for the local eStockCard instance the
    ''' same way the backup tool does.
    ''' </summary>
    Public Sub New()
        m_dbSet = ServiceDBsetting()
    End Sub

    ''' <summary>An open connection through the shared setting; its login error when it fails.</summary>
    Private Function OpenConnection() As SqlConnection
        Dim cn As SqlConnection = m_dbSet.LoginDB()
        If cn Is Nothing Then Throw New InvalidOperationException(m_dbSet.TestLogin())
        Return cn
    End Function

    ''' <summary>One alert message written by this scan, kept for the e-mail.</summary>
    Private Structure AlertMessage
        Dim intAlertID As Integer
        Dim intCompanyID As Integer
        Dim strEventName As String
        Dim strKind As String
        Dim strDescription As String
    End Structure

    Private m_arrNewMessages As New ArrayList

    ''' <summary>
    ''' Active events that have no tbl_AlertSchedule row of today are still due.
    ''' </summary>
    Private Const c_DueAlerts As String = " FROM tbl_Alert WHERE Activate = 1 AND Status_ID = 1 AND Alert_ID NOT IN " & _
                                          "(SELECT Alert_ID FROM tbl_AlertSchedule WHERE LastScanDatetime >= @today)"

    ''' <summary>
    ''' True when no active alert event is left that has not been scanned today.
    ''' </summary>
    Public Function IsTodayEventScanned() As Boolean
        Using cn As SqlConnection = OpenConnection()
            Dim cmd As New SqlCommand("SELECT COUNT(*)" & c_DueAlerts, cn)
            cmd.Parameters.AddWithValue("@today", Now.Date)
            Return CInt(cmd.ExecuteScalar()) = 0
        End Using
    End Function

    ''' <summary>
    ''' The configured time of day of the scan (of the first company that has alert options). Only
    ''' its time part counts. Without alert options it is midnight.
    ''' </summary>
    Public Function GetScanDateTime() As DateTime
        Using cn As SqlConnection = OpenConnection()
            Dim cmd As New SqlCommand("SELECT TOP 1 dtmScanTime FROM tbleStockAlertOption WHERE dtmScanTime IS NOT NULL ORDER BY intCompanyId", cn)
            Dim value As Object = cmd.ExecuteScalar()
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            Return CDate(value)
        End Using
    End Function

    ''' <summary>
    ''' True when some company has e-mail alerts switched on.
    ''' </summary>
    Public Function IsEmailMsgEnable() As Boolean
        Using cn As SqlConnection = OpenConnection()
            Dim cmd As New SqlCommand("SELECT COUNT(*) FROM tbleStockAlertOption WHERE bEnableMailSend = 1", cn)
            Return CInt(cmd.ExecuteScalar()) > 0
        End Using
    End Function

    ''' <summary>
    ''' Scans every due alert event: each of its items whose level is at or below the event's
    ''' parameter (or, without one, the item's base level) gets an inventory message, and each item
    ''' whose shelf-life monitor date has come gets a shelf-life message. The messages and the
    ''' event's scan record are written in one transaction per event. Returns False on any error;
    ''' events committed before the error stay scanned.
    ''' </summary>
    Public Function ScanAlertEvents() As Boolean
        Try
            Using cn As SqlConnection = OpenConnection()
                Dim dtAlert As New DataTable
                Dim cmdAlert As New SqlCommand("SELECT Alert_ID, EventCode, EventName, Company_ID" & c_DueAlerts & " ORDER BY Alert_ID", cn)
                cmdAlert.Parameters.AddWithValue("@today", Now.Date)
                Using da As New SqlDataAdapter(cmdAlert)
                    da.Fill(dtAlert)
                End Using

                For Each rowAlert As DataRow In dtAlert.Rows
                    Dim intAlertID As Integer = CInt(rowAlert("Alert_ID"))
                    Dim intCompanyID As Integer = CInt(rowAlert("Company_ID"))
                    Dim arrMessages As New ArrayList
                    Using tx As SqlTransaction = cn.BeginTransaction()
                        Dim cmdParam As New SqlCommand("SELECT Parameter1 FROM tbl_AlertParameter WHERE Alert_ID = @id AND Status_ID = 1", cn, tx)
                        cmdParam.Parameters.AddWithValue("@id", intAlertID)
                        Dim objLimit As Object = cmdParam.ExecuteScalar()

                        Dim dtItem As New DataTable
                        Dim cmdItem As New SqlCommand("SELECT v.ItemCode, v.ItemLevel, v.BaseLevel, v.DateMonitorDisplay FROM tbl_AlertItem i " & _
                                                      "INNER JOIN vw_ItemLevelAndShelfLife v ON v.ItemCode = i.ItemCode AND v.Companyid = i.Company_ID " & _
                                                      "WHERE i.Alert_ID = @id AND i.Status_ID = 1 ORDER BY v.ItemCode", cn, tx)
                        cmdItem.Parameters.AddWithValue("@id", intAlertID)
                        Using da As New SqlDataAdapter(cmdItem)
                            da.Fill(dtItem)
                        End Using

                        For Each rowItem As DataRow In dtItem.Rows
                            Dim dblLevel As Double = If(IsDBNull(rowItem("ItemLevel")), 0, CDbl(rowItem("ItemLevel")))
                            Dim objBase As Object = rowItem("BaseLevel")
                            Dim objLimitItem As Object = If(objLimit Is Nothing OrElse IsDBNull(objLimit), objBase, objLimit)
                            If Not IsDBNull(objLimitItem) AndAlso dblLevel <= CDbl(objLimitItem) Then
                                arrMessages.Add(WriteMessage(cn, tx, "alert_message_Inventory", "Inventory", rowAlert, rowItem,
                                                             CStr(rowItem("ItemCode")) & " level " & CStr(dblLevel) & " is at or below " & CStr(CDbl(objLimitItem)),
                                                             CStr(CDbl(objLimitItem)), ""))
                            End If
                            If Not IsDBNull(rowItem("DateMonitorDisplay")) AndAlso CDate(rowItem("DateMonitorDisplay")) <= Now Then
                                arrMessages.Add(WriteMessage(cn, tx, "alert_message_ShelfLife", "ShelfLife", rowAlert, rowItem,
                                                             CStr(rowItem("ItemCode")) & " shelf life monitored since " & Format(CDate(rowItem("DateMonitorDisplay")), "yyyy-MM-dd"),
                                                             "", Format(CDate(rowItem("DateMonitorDisplay")), "yyyy-MM-dd HH:mm:ss")))
                            End If
                        Next

                        Dim cmdSchedule As New SqlCommand("DELETE FROM tbl_AlertSchedule WHERE Alert_ID = @id; " & _
                                                          "INSERT INTO tbl_AlertSchedule (Alert_ID, LastScanDatetime, Status_ID, Company_ID) VALUES (@id, @now, 1, @company)", cn, tx)
                        cmdSchedule.Parameters.AddWithValue("@id", intAlertID)
                        cmdSchedule.Parameters.AddWithValue("@now", Now)
                        cmdSchedule.Parameters.AddWithValue("@company", intCompanyID)
                        cmdSchedule.ExecuteNonQuery()
                        tx.Commit()
                    End Using
                    m_arrNewMessages.AddRange(arrMessages)
                Next
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function WriteMessage(ByVal cn As SqlConnection, ByVal tx As SqlTransaction, ByVal strTable As String, ByVal strKind As String,
                                  ByVal rowAlert As DataRow, ByVal rowItem As DataRow, ByVal strText As String,
                                  ByVal strLimit As String, ByVal strMonitorDate As String) As AlertMessage
        Dim msg As New AlertMessage
        msg.intAlertID = CInt(rowAlert("Alert_ID"))
        msg.intCompanyID = CInt(rowAlert("Company_ID"))
        msg.strEventName = rowAlert("EventName").ToString
        msg.strKind = strKind
        msg.strDescription = msg.strEventName & ": " & strText

        Dim cmd As New SqlCommand("INSERT INTO " & strTable & " (create_date, last_update, last_updated_by, alert_type, alert_priority, alert_company_id, " & _
                                  "alert_description, alert_kind, ref1, ref2, ref3, ref4, ref5, ref6, ref7) " & _
                                  "VALUES (@now, @now, @by, @type, 1, @company, @desc, @kind, @ref1, @ref2, @ref3, @ref4, @ref5, @ref6, @ref7)", cn, tx)
        cmd.Parameters.AddWithValue("@now", Now)
        cmd.Parameters.AddWithValue("@by", "AlertService")
        cmd.Parameters.AddWithValue("@type", rowAlert("EventCode").ToString)
        cmd.Parameters.AddWithValue("@company", msg.intCompanyID)
        cmd.Parameters.AddWithValue("@desc", msg.strDescription)
        cmd.Parameters.AddWithValue("@kind", strKind)
        cmd.Parameters.AddWithValue("@ref1", CStr(msg.intAlertID))
        cmd.Parameters.AddWithValue("@ref2", rowItem("ItemCode").ToString)
        cmd.Parameters.AddWithValue("@ref3", rowItem("ItemLevel").ToString)
        cmd.Parameters.AddWithValue("@ref4", strLimit)
        cmd.Parameters.AddWithValue("@ref5", rowItem("BaseLevel").ToString)
        cmd.Parameters.AddWithValue("@ref6", strMonitorDate)
        cmd.Parameters.AddWithValue("@ref7", "")
        cmd.ExecuteNonQuery()
        Return msg
    End Function

    ''' <summary>
    ''' Mails the messages of the last ScanAlertEvents, one mail per alert event to the event's
    ''' e-mail addresses, through the SMTP server of the event's company (as its test mail does).
    ''' Companies with e-mail alerts off and events without addresses get no mail. Returns True when
    ''' at least one mail went out and none failed.
    ''' </summary>
    Public Function SendAlertMsgToMailBox() As Boolean
        Dim intSent As Integer = 0
        Dim bFailed As Boolean = False
        Dim arrAlertIDs As New ArrayList
        For Each msg As AlertMessage In m_arrNewMessages
            If Not arrAlertIDs.Contains(msg.intAlertID) Then arrAlertIDs.Add(msg.intAlertID)
        Next

        Using cn As SqlConnection = OpenConnection()
            For Each intAlertID As Integer In arrAlertIDs
                Try
                    Dim sbBody As New StringBuilder
                    Dim intCompanyID As Integer
                    Dim strEventName As String = ""
                    For Each msg As AlertMessage In m_arrNewMessages
                        If msg.intAlertID = intAlertID Then
                            intCompanyID = msg.intCompanyID
                            strEventName = msg.strEventName
                            sbBody.Append(System.Net.WebUtility.HtmlEncode(msg.strKind & " - " & msg.strDescription)).Append("<br/>")
                        End If
                    Next

                    Dim dtOption As New DataTable
                    Dim cmdOption As New SqlCommand("SELECT * FROM tbleStockAlertOption WHERE intCompanyId = @company AND bEnableMailSend = 1", cn)
                    cmdOption.Parameters.AddWithValue("@company", intCompanyID)
                    Using da As New SqlDataAdapter(cmdOption)
                        da.Fill(dtOption)
                    End Using
                    If dtOption.Rows.Count = 0 Then Continue For
                    Dim rowOption As DataRow = dtOption.Rows(0)

                    Dim msgMailMessage As New System.Net.Mail.MailMessage
                    Dim cmdEmail As New SqlCommand("SELECT email FROM tbl_AlertUserEmailLink WHERE Alert_ID = @id AND Status_ID = 1 ORDER BY userid", cn)
                    cmdEmail.Parameters.AddWithValue("@id", intAlertID)
                    Using rd As SqlDataReader = cmdEmail.ExecuteReader()
                        Do While rd.Read()
                            If Not IsDBNull(rd(0)) AndAlso rd(0).ToString.Trim <> String.Empty Then
                                msgMailMessage.To.Add(New System.Net.Mail.MailAddress(rd(0).ToString.Trim))
                            End If
                        Loop
                    End Using
                    If msgMailMessage.To.Count = 0 Then Continue For

                    msgMailMessage.Subject = rowOption("strEmailSubject").ToString
                    msgMailMessage.IsBodyHtml = True
                    msgMailMessage.From = New System.Net.Mail.MailAddress(rowOption("strEmailAddress").ToString, rowOption("strDisplayName").ToString)
                    msgMailMessage.Body = "<b>" & System.Net.WebUtility.HtmlEncode(strEventName) & "</b><br/>" & sbBody.ToString
                    msgMailMessage.Priority = System.Net.Mail.MailPriority.Normal

                    Dim SmtpMail As New System.Net.Mail.SmtpClient(rowOption("strSMTPServer").ToString, CInt(rowOption("strPortNo")))
                    If rowOption("strUserID").ToString.Trim <> String.Empty AndAlso rowOption("strPassword").ToString.Trim <> String.Empty Then
                        SmtpMail.Credentials = New System.Net.NetworkCredential(rowOption("strUserID").ToString, New clsEncode_Decode().Decode(rowOption("strPassword").ToString))
                    End If
                    SmtpMail.Send(msgMailMessage)
                    intSent += 1
                Catch ex As Exception
                    bFailed = True
                End Try
            Next
        End Using
        Return intSent > 0 AndAlso Not bFailed
    End Function

End Class
