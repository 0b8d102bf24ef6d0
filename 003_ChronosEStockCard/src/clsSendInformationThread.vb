' Sends install, extend or unfinished-edit details to the online activation service on a
' background thread. SetInformation must come first: it stores the contact details, PC name, dates
' and mode, and builds a new thread. Start then sets the work event and starts that thread. The
' worker formats the dates and reads the machine name, user and license key. It then calls the
' Activation method chosen by the mode, and calls Stop so the loop ends after one attempt.
Imports System.Threading
Imports System.Data.SqlClient
Imports Chronos.EStockCard.eStockCardOnlineActivation


Public Class clsSendInformationThread

    Private m_oManualResetEvent As New ManualResetEvent(False)
    Private m_oManualResetEventSE As New ManualResetEvent(False)
    Private m_oThread As Thread = Nothing

    Private vCompanyName As String = String.Empty
    Private vName As String = String.Empty
    Private vPhoneNo As String = String.Empty
    Private vEmail As String = String.Empty

    Private vCountry As String = String.Empty
    Private vPCNAme As String = String.Empty
    Private vInstalledDate As Date = Date.MinValue
    Private vExtendDate As Date = Date.MinValue
    ''' <summary>
    ''' Default until SetInformation or Mode replaces it; a value matching none of the three mode
    ''' constants makes UpdateInformation send nothing.
    ''' </summary>
    Private m_emode As String = gcs_INSTALL_MODE

    Public Property Mode() As String
        Get
            Return m_emode
        End Get
        Set(ByVal Value As String)
            m_emode = Value
        End Set
    End Property


    Public Sub Start()
        ' Once a worker has finished, its Thread cannot be restarted, so each send needs
        ' SetInformation to build a new thread before Start.
        If m_oThread.IsAlive Then
            ' Signal the worker thread to start
            '   doing its work.
            m_oManualResetEvent.Set()
        Else
            ' Signal the work, then start the thread so
            '   it can pick up the signal.
            m_oManualResetEvent.Set()
            ' The event is already set, so the first WaitAny returns at once.
            m_oThread.Start()

        End If
    End Sub

    Public Sub [Stop]()
        m_oManualResetEventSE.Set()
        ' Called from UpdateInformation, the worker is still alive here, so the field is cleared;
        ' a later Start needs SetInformation again.
        If m_oThread.IsAlive Then
            m_oThread = Nothing
        End If
    End Sub


    Private Sub ThreadFunc()
        Dim oEventArray() As WaitHandle = New WaitHandle() {m_oManualResetEventSE, m_oManualResetEvent}

        While Not m_oManualResetEventSE.WaitOne(0)
            Select Case WaitHandle.WaitAny(oEventArray)
                Case 0
                Case 1
                    ' The work event is never reset here; the Stop at the end of UpdateInformation
                    ' is what ends the loop.
                    UpdateInformation()
                Case Else
                    [Stop]()
            End Select
        End While
    End Sub

    Private Sub UpdateInformation()
        Try

            Dim oActivation As New Activation()

            ' Joined as machine-user, for example "PC01-user1".
            Dim m_sMachineInfoDetail As String = gobjMachineInfo.GetMachineInfo("MachineName") & "-" & _
                                                    gobjMachineInfo.GetMachineInfo("username")

            Dim InstalledDate As String = String.Empty
            ' Date.MinValue marks "no date", which is sent as an empty string.
            If vInstalledDate = Date.MinValue Then
                InstalledDate = ""
            Else
                InstalledDate = vInstalledDate.ToString("yyyy-MM-dd hh:mm:ss")
            End If

            Dim ExtendedDate As String = String.Empty
            If vExtendDate = Date.MinValue Then
                ExtendedDate = ""
            Else
                ExtendedDate = vExtendDate.ToString("yyyy-MM-dd hh:mm:ss")
            End If

            Dim fetchtime As String = String.Empty
            Dim d As Date = Now
            fetchtime = d.ToString("yyyy-MM-dd hh:mm:ss")

            Dim licenseKey As String = String.Empty
            licenseKey = GetLicenseKey()

            Select Case m_emode
                ' Install mode sends only the installed date; the extend-date positions are empty.
                Case gcs_INSTALL_MODE

                    oActivation.UpdateUsageStatus(vCompanyName, vName, vPhoneNo, vEmail, vCountry, vPCNAme, InstalledDate, "", _
                                  "", "", fetchtime, m_sMachineInfoDetail, gsProductName, licenseKey, "")

                Case gcs_EXTEND_MODE

                    ' Extend mode sends both the installed and the extended date.
                    oActivation.UpdateExtendStatus(vCompanyName, vName, vPhoneNo, vEmail, vCountry, vPCNAme, InstalledDate, _
                                                   "", "", ExtendedDate, fetchtime, m_sMachineInfoDetail, gsProductName, licenseKey, "")

                Case gcs_UNFINISH_PARTEDIT_MODE

                    ' The installed date fills two date positions, and the mode constant is also
                    ' passed as the last argument.
                    oActivation.UpdateInstallOrUninstallStatus(vCompanyName, vName, vPhoneNo, vEmail, vCountry, vPCNAme, InstalledDate, InstalledDate, _
                                                   "", "", fetchtime, m_sMachineInfoDetail, gsProductName, licenseKey, gcs_UNFINISH_PARTEDIT_MODE)


            End Select

        Catch ex As Exception

        End Try

        ' Runs whether or not the send threw, since the Catch discards every exception, so the
        ' worker leaves its loop after a single attempt.
        Me.[Stop]()
    End Sub

    ''' <summary>
    ''' Call before each Start: it stores the values and creates a new, unstarted thread.
    ''' </summary>
    Public Sub SetInformation(ByVal companyName As String, ByVal name As String, ByVal phone_no As String, ByVal email As String, _
                             ByVal country As String, ByVal pc_name As String, ByVal installed_date As Date, ByVal extend_date As Date, ByVal mode As String)
        vCompanyName = companyName
        vName = name
        vPhoneNo = phone_no
        vEmail = email

        vCountry = country
        vPCNAme = pc_name
        vInstalledDate = installed_date
        vExtendDate = extend_date

        m_emode = mode

        ' A new Thread is needed per send because a Thread object can be started only once.
        m_oThread = New Thread(New ThreadStart(AddressOf ThreadFunc))
        m_oThread.Priority = ThreadPriority.Normal
    End Sub


End Class
