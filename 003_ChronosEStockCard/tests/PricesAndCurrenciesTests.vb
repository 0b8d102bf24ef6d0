Imports System.Collections.Generic
Imports System.Data
Imports System.Reflection
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.Tests.AdminTests

' Purchase and selling prices and currencies with their exchange rates, opened where
' the program opens them: the navigation bar's price links, and the currency rate dialog the
' customer editor opens for a currency without a rate.
Public Class PricesAndCurrenciesTests

    ''' <summary>
    ''' While an action runs, each window it opens is handed to act once; message boxes are
    ''' answered OK and their captions and texts kept in shown.
    ''' </summary>
    Private Shared Sub WhileOpen(action As Action, act As Action(Of Form), shown As List(Of String))
        Dim seen As New HashSet(Of Form)
        Using ticker As New Timer With {.Interval = 20}
            AddHandler ticker.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        If f.IsDisposed OrElse Not f.Visible OrElse seen.Contains(f) Then Continue For
                        seen.Add(f)
                        If f.GetType().Name = "MessageBoxForm" Then
                            shown.Add(f.Text & "|" & CStr(f.GetType().GetField("msgbox_text", Flags).GetValue(f)))
                            f.DialogResult = DialogResult.OK
                        Else
                            Dim opened = f
                            f.BeginInvoke(Sub() act(opened))
                        End If
                    Next
                End Sub
            ticker.Start()
            action()
        End Using
    End Sub

    ''' <summary>The main window of the logged-in session, its navigation bar's links reachable.</summary>
    Private Shared Function MainWindow(session As ProgramSession) As XtraFrmMain
        Globals.gUserProgramData = session.Server.DataFolder
        Globals.g_MainForm = New XtraFrmMain
        Return Globals.g_MainForm
    End Function

    Private Shared Sub Click(main As XtraFrmMain, item As String)
        Dim navItem = CType(M(main, item), DevExpress.XtraNavBar.NavBarItem)
        Dim link = If(navItem.Links.FirstOrDefault(), New DevExpress.XtraNavBar.NavBarItemLink(navItem))
        link.PerformClick()
    End Sub

    ' The resource centre's product price node opens the price screen in a tab and reads it
    ' (StartInitScreen). The first step binds the currency box and captions its Value column,
    ' which the currency list (Common.LookupCurrency, Common.PaymentAndCurrencyLookups.vb:339) does not select
    ' (ResourceCommon.vb:114): the read stops there and no price is listed or saved. (Behind it
    ' the list is chosen by comparing the table name with hidden texts, GetText(2415374)/(2415718),
    ' XtraFrmProductPrice.vb:292/309; the navigation bar's price links show the screen without
    ' reading it.)
    <Fact>
    Public Sub ProductPriceTabStopsAtTheCurrencyBox()
        Using session = ProgramSession.Start()
            session.Execute("INSERT INTO tblPurchasePrice (Cost1) VALUES (2.5)")
            Dim main = MainWindow(session)
            Dim fault = Assert.Throws(Of NullReferenceException)(Sub() main.CallSettingsScreen("String_FrmMain_tvRC_ndItem_nd11_Text"))
            Assert.Contains("PopulateCurrencyLookup", fault.StackTrace)
            Dim frm As XtraFrmProductPrice = M(main, "frmPriceMaintViewer")
            Assert.Equal("Table2", frm.TableName)
            Assert.Null(CType(M(frm, "GridCtrlItemPrice"), DevExpress.XtraGrid.GridControl).DataSource)
            Assert.Equal(2.5, CDbl(session.Scalar("SELECT Cost1 FROM tblPurchasePrice")))
        End Using
    End Sub

    ' A customer saved with a currency that has no rate for today gets the product's notice
    ' and the currency rate dialog (XtraFrmCurrency.AddCurrencyOnFly) on that currency of the list
    ' (tblCurrency, and tblCurrency_temp for those typed in). The dialog reads the currency's
    ' rates through Common.LookupCurrencyConvertDetail, whose given SQL returns the currency's own
    ' row as table CurrencyCodeList (Common.PaymentAndCurrencyLookups.vb:409) where the rate grid and its save read
    ' tbCurrencyConvert's rates (XtraFrmCurrency.SaveAndLoad.vb:391): the grid stays empty, closing it saves
    ' nothing and the customer is told the currency is still not defined; the customer is saved.
    ' The dialog's New adds a rate row to those rates (dsDetail) under a hidden table name
    ' (XtraFrmCurrency.RateGridValidation.vb:33, cV8pjxMN6(2320760)): it stops there.
    <Fact>
    Public Sub CustomerCurrencyWithoutRateOpensTheRateDialog()
        Using session = ProgramSession.Start()
            Dim faults As New List(Of Exception)
            Dim shown = SaveCustomerInDollars(session, faults)
            Assert.Equal({"Msg_Title_INFO|Msg_COMPANY_CURRENCY_CODE_NOT_ACTIVE", "rates of USD", "new rate stops in cmdAddNew_Click"}, shown.Take(3).ToArray())
            Assert.IsType(Of DataException)(faults.Single())
            Assert.EndsWith("Currency 'USD' not defined in Company 1. Transaction is fail.", shown(shown.Count - 2))
            Assert.Equal("Msg_Title_INFO|Msg_COM_SAVE_OK", shown.Last())
            Assert.Equal(0, CInt(session.Scalar("SELECT COUNT(*) FROM tbCurrencyConvert")))
        End Using
    End Sub

    ' With a dollar rate to the base currency that covers today (tbCurrencyConvert, as
    ' clsCurrency.IsCurrencyDefined reads it) the customer is saved with no other notice or dialog.
    <Fact>
    Public Sub CustomerCurrencyWithTodaysRateNeedsNoRateDialog()
        Using session = ProgramSession.Start()
            session.Execute("INSERT INTO tbCurrencyConvert (strFromCurrency, strToCurrency, dblConvertRatio, dtFromDate, dtToDate, intCompanyID) VALUES ('USD', 'MYR', 4.2, @p0, @p1, @p2)",
                            Today.AddDays(-10), Today.AddDays(60), Globals.g_CompanyID)
            Dim faults As New List(Of Exception)
            Assert.Equal({"Msg_Title_INFO|Msg_COM_SAVE_OK"}, SaveCustomerInDollars(session, faults).ToArray())
            Assert.Empty(faults)
        End Using
    End Sub

    ' Once the rate dialog closes, the currency is checked again for a rate into the base
    ' currency in the company's rates (XtraFrmCurrency.AddCurrencyOnFly; it passed the company id as
    ' the target currency, so no rate was ever found). The dialog's own save stores nothing (its
    ' rates are read as table CurrencyCodeList, Common.PaymentAndCurrencyLookups.vb:409, where the save looks for
    ' tbCurrencyConvert, XtraFrmCurrency.SaveAndLoad.vb:52), so the rate comes in while it is open: no notice follows.
    <Fact>
    Public Sub RateInPlaceWhenTheRateDialogClosesNeedsNoNotice()
        Using session = ProgramSession.Start()
            Dim faults As New List(Of Exception)
            Dim shown = SaveCustomerInDollars(session, faults, True)
            Assert.Equal({"Msg_Title_INFO|Msg_COMPANY_CURRENCY_CODE_NOT_ACTIVE", "rates of USD", "new rate stops in cmdAddNew_Click", "Msg_Title_INFO|Msg_COM_SAVE_OK"}, shown.ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' New in the customer list, a customer in US dollars (base currency MYR) saved; the rate
    ''' dialog, if it opens, is closed at once. Returns the message boxes and "rates of" the
    ''' dialog's currency; faults the dialog's Load raises are kept in faults.
    ''' </summary>
    Private Shared Function SaveCustomerInDollars(session As ProgramSession, faults As List(Of Exception), Optional rateWhileOpen As Boolean = False) As List(Of String)
        Globals.g_BaseCurrency = "MYR"
        session.Execute("INSERT INTO tblCurrency (Code, DESC_1, DESC_2, CompanyID) VALUES ('MYR', 'MYR', 'Ringgit', @p0), ('USD', 'USD', 'US dollar', @p0)", Globals.g_CompanyID)
        Globals.g_ProductArray = New ProductEditionLimitControl("")
        Dim main = MainWindow(session)
        Click(main, "nvCustomer")
        Dim viewer = M(main, "ucCOG")
        Dim shown As New List(Of String)
        Dim keep As Threading.ThreadExceptionEventHandler = Sub(o, ev) faults.Add(ev.Exception)
        AddHandler Application.ThreadException, keep
        Try
            WhileOpen(Sub() M(viewer, "cmdNew").PerformClick(),
                      Sub(f)
                          If TypeOf f Is XtraFrmCurrency Then
                              shown.Add("rates of " & CStr(CType(f, XtraFrmCurrency).FocusedRow("Code")))
                              If rateWhileOpen Then session.Execute("INSERT INTO tbCurrencyConvert (strFromCurrency, strToCurrency, dblConvertRatio, dtFromDate, dtToDate, intCompanyID) VALUES ('USD', 'MYR', 4.2, @p0, @p1, @p2)",
                                                                    Today.AddDays(-1), Today.AddDays(60), Globals.g_CompanyID)
                              Try
                                  CType(M(f, "cmdAddNew"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                              Catch ex As NullReferenceException
                                  shown.Add("new rate stops in " & New Diagnostics.StackTrace(ex).GetFrame(0).GetMethod().Name)
                              End Try
                              M(f, "cmdClose").PerformClick()
                              Return
                          End If
                          Dim editor = TryCast(f, XtraFrmCustomer)
                          If editor Is Nothing Then Return
                          M(editor, "txtcustCode").Text = "C001"
                          M(editor, "txtCustName").Text = "Dollar Customer"
                          M(editor, "LookUpCurrency").EditValue = "USD"
                          Try
                              M(editor, "cmdSave").PerformClick()
                          Catch ex As ArgumentException
                              ' the customer's own save stops after the currency check
                          End Try
                          If editor.Visible Then M(editor, "cmdClose").PerformClick()
                      End Sub, shown)
        Finally
            RemoveHandler Application.ThreadException, keep
            Globals.g_MainForm = Nothing
        End Try
        Return shown
    End Function
End Class
