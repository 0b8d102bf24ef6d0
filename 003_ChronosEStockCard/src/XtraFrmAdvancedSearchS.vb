' Shows a modal dialog that edits sales search criteria passed in by the caller and returns the
' same object. On load the fields are cleared, the customer lookup is filled, and then the fields
' are loaded from m_c. Okay checks the date range and copies every field back into m_c with
' Canceled set to False. Cancel only sets Canceled to True, so callers should check that flag
' before using the other values.
Imports DevExpress
Imports DevExpress.XtraEditors

Imports Microsoft.SqlServer
Imports System.Data.SqlClient
Partial Public Class XtraFrmAdvancedSearchS

    ''' <summary>
    ''' The criteria object shared with the caller. It seeds the controls and receives the results
    ''' from Okay or Cancel.
    ''' </summary>
    Private m_c As clsResultAdvancedSearchSales = Nothing
    Private m_dsCustomer As DataSet = Nothing

#Region "Public Function"
    ''' <summary>
    ''' Blocks until the dialog closes, then returns m_c after disposing the form.
    ''' </summary>
    Public Shared Function ShowAdvancdSearch(ByVal SearchInfo As clsResultAdvancedSearchSales) As clsResultAdvancedSearchSales
        Dim oFrmAdvancedSearchS As New XtraFrmAdvancedSearchS()

        oFrmAdvancedSearchS.m_c = SearchInfo
        oFrmAdvancedSearchS.StartPosition = FormStartPosition.CenterScreen
        oFrmAdvancedSearchS.ShowDialog()

        oFrmAdvancedSearchS.Dispose()

        Return oFrmAdvancedSearchS.m_c
    End Function
#End Region

#Region "Protected Event"
    Private Sub XtraFrmAdvancedSearchS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Common.ApplyDefaultSkin(Me)

        ClearTxn()
        ' The lookup is filled before PopulatePassInInfo sets glkCustomer.EditValue, so the saved
        ' customer code is applied to a populated list.
        BindLookupToGrid()
        PopulatePassInInfo()
    End Sub
#End Region

#Region "Protected Function"
    Protected Sub PopulatePassInInfo()
        ' With no criteria object, the controls keep the blank values from ClearTxn.
        If m_c Is Nothing Then Exit Sub

        ' When opened from the cash sales view, the SO number box is disabled but still shows the
        ' passed-in value.
        If m_c.FromScreen = XtraFrmMain.SalesModule.ViewCashSales Then
            txtSoNo.Enabled = False
            lblNoticeInfo.Text = "This searching will having same as CS search !"
        End If

        txtSoNo.Text = m_c.SoNo

        glkCustomer.EditValue = m_c.CustomerCode

        ' A date of 01 Jan 1970 means the date is unset and the picker stays empty, while any
        ' other date, such as 15 Mar 2020, is shown.
        If m_c.TxnFromDate <> CDate("01 Jan 1970") Then dtDateFrom.EditValue = m_c.TxnFromDate
        If m_c.TxnToDate <> CDate("01 Jan 1970") Then dtDateTo.EditValue = m_c.TxnToDate

        txtCreatorUser.EditValue = Common.GetString(m_c.CreatorUser)
        txtCustName.EditValue = Common.GetString(m_c.CustomerName)
        glkCustomer.EditValue = Common.GetString(m_c.CustomerCode)
        txtModUser.EditValue = Common.GetString(m_c.ModifiedUser)
        txtSalesPerson.EditValue = Common.GetString(m_c.SalesPerson)
    End Sub

    Protected Sub BindLookupToGrid()
        ResourceCommon.PopulateCustomerLookup(GlobalVar.AppSession.DBSetting, GlobalVar.AppSession.RegID, glkCustomer, m_dsCustomer, False)
    End Sub

    Protected Sub ClearTxn()

        dtDateFrom.EditValue = Nothing
        dtDateTo.EditValue = Nothing
        txtSoNo.Text = String.Empty

        glkCustomer.EditValue = Nothing
        txtCustName.Text = String.Empty

        txtCreatorUser.Text = String.Empty
        txtModUser.Text = String.Empty
        txtSalesPerson.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Returns 0 when the input is acceptable and -1 after showing an error. The dates are optional
    ''' as a pair: both empty passes, only one filled fails, and a start later than the end fails.
    ''' </summary>
    Protected Function VerifyInput() As Integer
        VerifyInput = 0

        If dtDateFrom.EditValue IsNot Nothing Or dtDateTo.EditValue IsNot Nothing Then
            If dtDateFrom.EditValue Is Nothing Then
                XtraMessageBox.Show(LookAndFeel, "Please select transaction start date.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                dtDateFrom.Focus()
                Return -1
            End If

            If dtDateTo.EditValue Is Nothing Then
                XtraMessageBox.Show(LookAndFeel, "Please select transaction end date.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                dtDateTo.Focus()
                Return -1
            End If

            If dtDateFrom.DateTime > dtDateTo.DateTime Then
                XtraMessageBox.Show(LookAndFeel, "Please select valid transaction start and end date.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End If
        End If
    End Function
#End Region

#Region "Button Event"
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_c.Canceled = True
        Me.Close()
    End Sub

    Private Sub cmdOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOkay.Click
        ' Nothing is written to m_c unless validation passes, and the dialog stays open for
        ' correction.
        If VerifyInput() < 0 Then Exit Sub

        m_c.SoNo = Common.GetString(txtSoNo.EditValue)

        m_c.TxnFromDate = dtDateFrom.DateTime
        m_c.TxnToDate = dtDateTo.DateTime

        m_c.CustomerCode = Common.GetString(glkCustomer.EditValue)
        m_c.CustomerName = Common.GetString(txtCustName.EditValue)
        m_c.ModifiedUser = Common.GetString(txtModUser.EditValue)
        m_c.SalesPerson = Common.GetString(txtSalesPerson.EditValue)
        m_c.Canceled = False

        m_c.CreatorUser = Common.GetString(txtCreatorUser.EditValue)
        Me.Close()
    End Sub
#End Region

End Class
