Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace eStockCardMobileWebSrv
    
    ''' <summary>
    ''' Client for the stock web service's SOAP endpoint. Each operation comes in three forms: a
    ''' blocking method that returns the reply, an Async overload without userState, and an Async
    ''' overload with userState that raises the matching Completed event. Every request is
    ''' document/literal wrapped SOAP, so each method name and each parameter name becomes an XML
    ''' element name the service must recognise. Renaming a parameter changes what goes on the wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each callback field stays Nothing until its Async method first runs. It then holds a
        ''' delegate to the private On...OperationCompleted method, and that one instance is reused
        ''' for every later call on this proxy.
        ''' </summary>
        Private INConfirmOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion callback for SearchLocationDataSetAsync. Its reply is a DataSet that goes on
        ''' to SearchLocationDataSetCompleted handlers.
        ''' </summary>
        Private SearchLocationDataSetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for the parameterless TestDBConnection2Async, whose reply deserializes
        ''' to DBsetting.
        ''' </summary>
        Private TestDBConnection2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for TestDBConnectionAsync. It is kept apart from the TestDBConnection2 field so
        ''' that each operation raises its own event.
        ''' </summary>
        Private TestDBConnectionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Routes HelloWorldAsync completions to HelloWorldCompleted.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for chkUserIDAsync. The lower-case prefix of the operation name carries into
        ''' the field name.
        ''' </summary>
        Private chkUserIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Carries TestConnectionAsync completions, with their string reply, to
        ''' TestConnectionCompleted.
        ''' </summary>
        Private TestConnectionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for IsConnectedAsync, whose reply is a Boolean.
        ''' </summary>
        Private IsConnectedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for LookUpCompanyNameAsync, which sends one string and receives one.
        ''' </summary>
        Private LookUpCompanyNameOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Routes GetCompanyIDAsync completions, whose ID is still a string, to
        ''' GetCompanyIDCompleted.
        ''' </summary>
        Private GetCompanyIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for VerifyUserNameAsync, a call that sends four values.
        ''' </summary>
        Private VerifyUserNameOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStockByLocationAsync, whose company_id goes out as an Integer.
        ''' </summary>
        Private GetStockByLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for StockCountConfirmAsync, a ten-value call that includes ServerIP.
        ''' </summary>
        Private StockCountConfirmOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for StockCountConfirm2Async, the ten-value variant without ServerIP.
        ''' </summary>
        Private StockCountConfirm2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for IsValidStockAsync, whose reply is a string.
        ''' </summary>
        Private IsValidStockOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStockInfoBySerialNoAsync, whose reply is a string.
        ''' </summary>
        Private GetStockInfoBySerialNoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetStockInfoBySerialNo2Async, whose reply is a DataSet.
        ''' </summary>
        Private GetStockInfoBySerialNo2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetItemInfoAsync.
        ''' </summary>
        Private GetItemInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetItemInfoBySerialDatasetAsync, whose reply is a DataSet.
        ''' </summary>
        Private GetItemInfoBySerialDatasetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for SearchProposeLocationAsync, which sends six values.
        ''' </summary>
        Private SearchProposeLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetLocationListAsync.
        ''' </summary>
        Private GetLocationListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for StockTransferConfirmAsync, the all-string transfer call.
        ''' </summary>
        Private StockTransferConfirmOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for StockTransferConfirm2Async, whose quantities travel as Doubles and whose
        ''' flag travels as a Boolean.
        ''' </summary>
        Private StockTransferConfirm2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for SearchStockInDBAsync, whose reply is a DataSet.
        ''' </summary>
        Private SearchStockInDBOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for HandleConfirmByDateSetAsync, which sends two DataSets.
        ''' </summary>
        Private HandleConfirmByDateSetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for SearchStockSQLSerialAsync, whose reply is a DataSet.
        ''' </summary>
        Private SearchStockSQLSerialOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for SearchItemCodeAsync, whose reply is a string array.
        ''' </summary>
        Private SearchItemCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for SearchItemCodeByKeywordAsync, whose reply is a string array.
        ''' </summary>
        Private SearchItemCodeByKeywordOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for SearchItemCodeByPartialCodeAsync, whose reply is a string array.
        ''' </summary>
        Private SearchItemCodeByPartialCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for SearchUOMbyItemCodeAsync, whose reply is one string.
        ''' </summary>
        Private SearchUOMbyItemCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetItemInfoDatasetAsync, whose reply is a DataSet.
        ''' </summary>
        Private GetItemInfoDatasetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for IsSaveStockTransferOKAsync, which sends three DataSets.
        ''' </summary>
        Private IsSaveStockTransferOKOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for SearchLocationListAsync, whose reply is a string array.
        ''' </summary>
        Private SearchLocationListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for SearchLocationByCodeAsync, which sends no encmac.
        ''' </summary>
        Private SearchLocationByCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for SearchLocationCodeByPartialCodeAsync, which also sends no encmac.
        ''' </summary>
        Private SearchLocationCodeByPartialCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for LookupUOMListByItemCodeAsync, whose reply is a string array.
        ''' </summary>
        Private LookupUOMListByItemCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for IsValidStock2Async, whose reply is a Boolean.
        ''' </summary>
        Private IsValidStock2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for IsValidItemCodeAsync, whose reply is a Boolean.
        ''' </summary>
        Private IsValidItemCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for isValidUOMAsync. The name keeps its lower-case first letter.
        ''' </summary>
        Private isValidUOMOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for IsLocationValidToMoveAsync, which sends one Double.
        ''' </summary>
        Private IsLocationValidToMoveOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for IsValidLocationCodeAsync, whose reply is a Boolean.
        ''' </summary>
        Private IsValidLocationCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for LookupInfoCompleteSerialAsync, whose reply is a DataSet.
        ''' </summary>
        Private LookupInfoCompleteSerialOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for LookupInfoCompleteItemCodeAsync, whose reply is a DataSet.
        ''' </summary>
        Private LookupInfoCompleteItemCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for CheckLicencingAsync, whose reply is a Boolean.
        ''' </summary>
        Private CheckLicencingOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for RegisterMachineAsync, whose reply is a Boolean.
        ''' </summary>
        Private RegisterMachineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetSQLServerDateAsync, which sends no arguments.
        ''' </summary>
        Private GetSQLServerDateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for AuthenticateDeviceAsync, the only operation here whose reply is an Integer.
        ''' </summary>
        Private AuthenticateDeviceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetExpiryDateAsync, whose reply is a date held as text.
        ''' </summary>
        Private GetExpiryDateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for GetSQLDateAsync, a separate web method from GetSQLServerDate.
        ''' </summary>
        Private GetSQLDateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for EncryptStringAsync.
        ''' </summary>
        Private EncryptStringOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for DecryptStringAsync.
        ''' </summary>
        Private DecryptStringOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback for TestReconstructAsync.
        ''' </summary>
        Private TestReconstructOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credential choice is final. While it is False, moving Url from a local
        ''' address to a remote one turns default credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Visual Basic requires the base constructor to run first. Only after it has run can
            ' the shadowed Url setter below read MyBase.Url.
            MyBase.New
            ' The endpoint comes from application settings. The assignment goes through the
            ' shadowed Url setter, not MyBase.Url. The setter first checks whether MyBase.Url,
            ' which holds no address yet, is local.
            Me.Url = My.MySettings.Default.eStockCard3_eStockCardMobileWebSrv_Service
            ' Only a localhost address on port 1024 or above counts as local here. A setting that
            ' System.Uri cannot parse throws UriFormatException from this check, so construction
            ' fails.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment runs the shadowed UseDefaultCredentials setter, which sets
                ' useDefaultCredentialsSetExplicitly to True.
                Me.UseDefaultCredentials = true
                ' Must stay after the line above. It undoes the flag that setter just raised,
                ' recording that credentials were only defaulted. A later move to a remote Url can
                ' then switch them off.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote address the credential choice is final from the start. Later Url
                ' changes never alter UseDefaultCredentials on this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, not Overrides. This logic runs only when the proxy is used through a Service
        ''' reference. Setting Url through a SoapHttpClientProtocol or WebClientProtocol reference
        ''' writes the base value and skips the credential rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' This class keeps no copy of the address. The getter therefore also shows a value
                ' written through a base reference, even one that bypassed the credential rule.
                Return MyBase.Url
            End Get
            Set
                ' Reads the old address, so this test must run before MyBase.Url is assigned.
                ' Default credentials are cleared only when the old address is local, the choice
                ' was not explicit, and the new address is not local. Example: localhost on port
                ' 8080 to a remote host drops them; localhost 8080 to localhost 9090 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so that useDefaultCredentialsSetExplicitly
                    ' stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Because AndAlso stops early, the new value is handed to System.Uri above only
                ' when the first two conditions hold. In every other case it is stored without
                ' being parsed.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows for the same reason as Url. Only assignments made through a Service reference
        ''' mark the credential choice as explicit.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Returns the base value. After the Url setter has cleared credentials, this reads
                ' False while the explicit flag is still False.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The value is stored in the base property, which the request machinery reads.
                MyBase.UseDefaultCredentials = value
                ' Set after any assignment here, even one that repeats the current value. From
                ' then on Url changes leave credentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event INConfirmCompleted As INConfirmCompletedEventHandler
        
        '''<remarks/>
        Public Event SearchLocationDataSetCompleted As SearchLocationDataSetCompletedEventHandler
        
        '''<remarks/>
        Public Event TestDBConnection2Completed As TestDBConnection2CompletedEventHandler
        
        '''<remarks/>
        Public Event TestDBConnectionCompleted As TestDBConnectionCompletedEventHandler
        
        '''<remarks/>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        '''<remarks/>
        Public Event chkUserIDCompleted As chkUserIDCompletedEventHandler
        
        '''<remarks/>
        Public Event TestConnectionCompleted As TestConnectionCompletedEventHandler
        
        '''<remarks/>
        Public Event IsConnectedCompleted As IsConnectedCompletedEventHandler
        
        '''<remarks/>
        Public Event LookUpCompanyNameCompleted As LookUpCompanyNameCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCompanyIDCompleted As GetCompanyIDCompletedEventHandler
        
        '''<remarks/>
        Public Event VerifyUserNameCompleted As VerifyUserNameCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStockByLocationCompleted As GetStockByLocationCompletedEventHandler
        
        '''<remarks/>
        Public Event StockCountConfirmCompleted As StockCountConfirmCompletedEventHandler
        
        '''<remarks/>
        Public Event StockCountConfirm2Completed As StockCountConfirm2CompletedEventHandler
        
        '''<remarks/>
        Public Event IsValidStockCompleted As IsValidStockCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStockInfoBySerialNoCompleted As GetStockInfoBySerialNoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStockInfoBySerialNo2Completed As GetStockInfoBySerialNo2CompletedEventHandler
        
        '''<remarks/>
        Public Event GetItemInfoCompleted As GetItemInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetItemInfoBySerialDatasetCompleted As GetItemInfoBySerialDatasetCompletedEventHandler
        
        '''<remarks/>
        Public Event SearchProposeLocationCompleted As SearchProposeLocationCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLocationListCompleted As GetLocationListCompletedEventHandler
        
        '''<remarks/>
        Public Event StockTransferConfirmCompleted As StockTransferConfirmCompletedEventHandler
        
        '''<remarks/>
        Public Event StockTransferConfirm2Completed As StockTransferConfirm2CompletedEventHandler
        
        '''<remarks/>
        Public Event SearchStockInDBCompleted As SearchStockInDBCompletedEventHandler
        
        '''<remarks/>
        Public Event HandleConfirmByDateSetCompleted As HandleConfirmByDateSetCompletedEventHandler
        
        '''<remarks/>
        Public Event SearchStockSQLSerialCompleted As SearchStockSQLSerialCompletedEventHandler
        
        '''<remarks/>
        Public Event SearchItemCodeCompleted As SearchItemCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event SearchItemCodeByKeywordCompleted As SearchItemCodeByKeywordCompletedEventHandler
        
        '''<remarks/>
        Public Event SearchItemCodeByPartialCodeCompleted As SearchItemCodeByPartialCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event SearchUOMbyItemCodeCompleted As SearchUOMbyItemCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetItemInfoDatasetCompleted As GetItemInfoDatasetCompletedEventHandler
        
        '''<remarks/>
        Public Event IsSaveStockTransferOKCompleted As IsSaveStockTransferOKCompletedEventHandler
        
        '''<remarks/>
        Public Event SearchLocationListCompleted As SearchLocationListCompletedEventHandler
        
        '''<remarks/>
        Public Event SearchLocationByCodeCompleted As SearchLocationByCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event SearchLocationCodeByPartialCodeCompleted As SearchLocationCodeByPartialCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event LookupUOMListByItemCodeCompleted As LookupUOMListByItemCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event IsValidStock2Completed As IsValidStock2CompletedEventHandler
        
        '''<remarks/>
        Public Event IsValidItemCodeCompleted As IsValidItemCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event isValidUOMCompleted As isValidUOMCompletedEventHandler
        
        '''<remarks/>
        Public Event IsLocationValidToMoveCompleted As IsLocationValidToMoveCompletedEventHandler
        
        '''<remarks/>
        Public Event IsValidLocationCodeCompleted As IsValidLocationCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event LookupInfoCompleteSerialCompleted As LookupInfoCompleteSerialCompletedEventHandler
        
        '''<remarks/>
        Public Event LookupInfoCompleteItemCodeCompleted As LookupInfoCompleteItemCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event CheckLicencingCompleted As CheckLicencingCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterMachineCompleted As RegisterMachineCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSQLServerDateCompleted As GetSQLServerDateCompletedEventHandler
        
        '''<remarks/>
        Public Event AuthenticateDeviceCompleted As AuthenticateDeviceCompletedEventHandler
        
        '''<remarks/>
        Public Event GetExpiryDateCompleted As GetExpiryDateCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSQLDateCompleted As GetSQLDateCompletedEventHandler
        
        '''<remarks/>
        Public Event EncryptStringCompleted As EncryptStringCompletedEventHandler
        
        '''<remarks/>
        Public Event DecryptStringCompleted As DecryptStringCompletedEventHandler
        
        '''<remarks/>
        Public Event TestReconstructCompleted As TestReconstructCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/INConfirm", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function INConfirm(ByVal encmac As String, ByVal ds_resultsearch As System.Data.DataSet, ByVal dsaddinfo As System.Data.DataSet, ByVal companyid As Integer, ByVal LocationCode As String, ByVal ItemCode As String, ByVal ItemUOM As String, ByVal SerialNo As String, ByVal Quantity As String, ByVal username As String) As String
            ' Invoke finds this method's SOAP metadata by the name string, so the string must
            ' equal the method's own name. Renaming one without the other fails at run time. The
            ' array is bound to the parameters by position. Its order, including companyid fourth
            ' after the two DataSets, must follow the signature. A fault returned by the service
            ' is thrown here as a SoapException.
            Dim results() As Object = Me.Invoke("INConfirm", New Object() {encmac, ds_resultsearch, dsaddinfo, companyid, LocationCode, ItemCode, ItemUOM, SerialNo, Quantity, username})
            ' The wrapped reply has a single return element, which arrives as results(0). With
            ' Option Strict Off this CType is checked only at run time.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub INConfirmAsync(ByVal encmac As String, ByVal ds_resultsearch As System.Data.DataSet, ByVal dsaddinfo As System.Data.DataSet, ByVal companyid As Integer, ByVal LocationCode As String, ByVal ItemCode As String, ByVal ItemUOM As String, ByVal SerialNo As String, ByVal Quantity As String, ByVal username As String)
            ' Passes Nothing as userState. Several such calls can be pending at once, but
            ' CancelAsync, which is keyed on a userState object, cannot single one out.
            Me.INConfirmAsync(encmac, ds_resultsearch, dsaddinfo, companyid, LocationCode, ItemCode, ItemUOM, SerialNo, Quantity, username, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub INConfirmAsync(ByVal encmac As String, ByVal ds_resultsearch As System.Data.DataSet, ByVal dsaddinfo As System.Data.DataSet, ByVal companyid As Integer, ByVal LocationCode As String, ByVal ItemCode As String, ByVal ItemUOM As String, ByVal SerialNo As String, ByVal Quantity As String, ByVal username As String, ByVal userState As Object)
            ' The delegate is built on the first asynchronous call only.
            If (Me.INConfirmOperationCompleted Is Nothing) Then
                ' AddressOf binds the delegate to Me, so every INConfirm completion runs on the
                ' proxy that started the call.
                Me.INConfirmOperationCompleted = AddressOf Me.OnINConfirmOperationCompleted
            End If
            ' InvokeAsync returns at once. The synchronization context current at this call
            ' decides where completion runs. When started from the Windows Forms UI thread, the
            ' Completed event is raised on that thread. A userState other than Nothing must differ
            ' from every pending call's userState, or InvokeAsync throws ArgumentException. The
            ' argument array must match the one in INConfirm exactly.
            Me.InvokeAsync("INConfirm", New Object() {encmac, ds_resultsearch, dsaddinfo, companyid, LocationCode, ItemCode, ItemUOM, SerialNo, Quantity, username}, Me.INConfirmOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the library's InvokeCompletedEventArgs. Results, Error, Cancelled and UserState
        ''' are passed on unchanged, so a handler has to inspect Error and Cancelled itself.
        ''' </summary>
        Private Sub OnINConfirmOperationCompleted(ByVal arg As Object)
            ' INConfirmCompletedEvent is the implicit field Visual Basic declares for the
            ' INConfirmCompleted event. When no handler is attached, the outcome, including any
            ' error, is discarded without notice.
            If (Not (Me.INConfirmCompletedEvent) Is Nothing) Then
                ' The narrowing cast from Object is checked only at run time. An argument of any
                ' other type throws InvalidCastException here and never reaches a handler.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this proxy, so one handler can serve several proxies by checking
                ' the sender.
                RaiseEvent INConfirmCompleted(Me, New INConfirmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SearchLocationDataSet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchLocationDataSet(ByVal encMac As String, ByVal fromclient As System.Data.DataSet, ByVal dsaddinfo As System.Data.DataSet, ByVal userid As String) As System.Data.DataSet
            ' Both DataSets are serialized whole into the request, schema included. The reply is
            ' read into a new DataSet object, separate from fromclient.
            Dim results() As Object = Me.Invoke("SearchLocationDataSet", New Object() {encMac, fromclient, dsaddinfo, userid})
            ' This is a reference cast. Nothing in the first slot comes back as Nothing, and any
            ' object that is not a DataSet throws InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchLocationDataSetAsync(ByVal encMac As String, ByVal fromclient As System.Data.DataSet, ByVal dsaddinfo As System.Data.DataSet, ByVal userid As String)
            ' Same shape as every Async overload without userState: it forwards to the overload
            ' below with Nothing.
            Me.SearchLocationDataSetAsync(encMac, fromclient, dsaddinfo, userid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchLocationDataSetAsync(ByVal encMac As String, ByVal fromclient As System.Data.DataSet, ByVal dsaddinfo As System.Data.DataSet, ByVal userid As String, ByVal userState As Object)
            ' Tested on every call, but True only the first time on a given proxy, because this
            ' field is assigned nowhere else.
            If (Me.SearchLocationDataSetOperationCompleted Is Nothing) Then
                ' Later calls reuse this one delegate. Pending SearchLocationDataSet calls all
                ' complete through the same method and differ only by userState.
                Me.SearchLocationDataSetOperationCompleted = AddressOf Me.OnSearchLocationDataSetOperationCompleted
            End If
            ' Argument order, encMac, fromclient, dsaddinfo, userid, must match the blocking call
            ' above.
            Me.InvokeAsync("SearchLocationDataSet", New Object() {encMac, fromclient, dsaddinfo, userid}, Me.SearchLocationDataSetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passed to InvokeAsync as a SendOrPostCallback, hence the Object parameter. Each arg
        ''' describes one finished SearchLocationDataSet call.
        ''' </summary>
        Private Sub OnSearchLocationDataSetOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the DataSet returned by the service is dropped.
            If (Not (Me.SearchLocationDataSetCompletedEvent) Is Nothing) Then
                ' Unwraps the library's record so that its four parts can be copied into the
                ' operation's own EventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers run in the order they were attached. An exception thrown by one skips
                ' the rest and propagates out of this callback.
                RaiseEvent SearchLocationDataSetCompleted(Me, New SearchLocationDataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/TestDBConnection2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestDBConnection2() As DBsetting
            ' New Object(-1) {} is an empty array: -1 is the upper bound, so the request carries
            ' no parameters.
            Dim results() As Object = Me.Invoke("TestDBConnection2", New Object(-1) {})
            ' The reply element is deserialized into DBsetting and cast to it.
            Return CType(results(0),DBsetting)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TestDBConnection2Async()
            ' Calls the overload below with Nothing, so TestDBConnection2Completed handlers see
            ' UserState as Nothing for calls started this way.
            Me.TestDBConnection2Async(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestDBConnection2Async(ByVal userState As Object)
            ' Only the first TestDBConnection2Async call on this proxy finds Nothing here.
            If (Me.TestDBConnection2OperationCompleted Is Nothing) Then
                ' Bound once. Both Async overloads share it, because the first forwards to the
                ' second.
                Me.TestDBConnection2OperationCompleted = AddressOf Me.OnTestDBConnection2OperationCompleted
            End If
            ' Uses the same empty argument array as the blocking call.
            Me.InvokeAsync("TestDBConnection2", New Object(-1) {}, Me.TestDBConnection2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion of a parameterless TestDBConnection2 request, whose reply
        ''' deserializes to DBsetting.
        ''' </summary>
        Private Sub OnTestDBConnection2OperationCompleted(ByVal arg As Object)
            ' With no handler nothing more happens, and the DBsetting reply or error is dropped.
            If (Not (Me.TestDBConnection2CompletedEvent) Is Nothing) Then
                ' Needed because SendOrPostCallback delivers the record typed as Object.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is handed over. The DBsetting is its first entry, as in
                ' the blocking call.
                RaiseEvent TestDBConnection2Completed(Me, New TestDBConnection2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/TestDBConnection", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestDBConnection(ByVal serverip As String, ByVal instance As String) As DBsetting
            ' serverip is sent before instance. Both are plain string elements.
            Dim results() As Object = Me.Invoke("TestDBConnection", New Object() {serverip, instance})
            ' The reply is cast to DBsetting, as in TestDBConnection2.
            Return CType(results(0),DBsetting)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TestDBConnectionAsync(ByVal serverip As String, ByVal instance As String)
            ' Forwards serverip and instance unchanged, followed by a Nothing userState.
            Me.TestDBConnectionAsync(serverip, instance, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestDBConnectionAsync(ByVal serverip As String, ByVal instance As String, ByVal userState As Object)
            ' Every userState overload in this class starts with this same lazy check on its own
            ' field.
            If (Me.TestDBConnectionOperationCompleted Is Nothing) Then
                ' Binds OnTestDBConnectionOperationCompleted on this instance.
                Me.TestDBConnectionOperationCompleted = AddressOf Me.OnTestDBConnectionOperationCompleted
            End If
            ' Order serverip, instance, as in the blocking call.
            Me.InvokeAsync("TestDBConnection", New Object() {serverip, instance}, Me.TestDBConnectionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for TestDBConnectionAsync. It shares no code with the blocking
        ''' TestDBConnection.
        ''' </summary>
        Private Sub OnTestDBConnectionOperationCompleted(ByVal arg As Object)
            ' The backing field stays Nothing until a handler is added with AddHandler or a
            ' Handles clause.
            If (Not (Me.TestDBConnectionCompletedEvent) Is Nothing) Then
                ' Gives typed access to Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler attached to both TestDBConnectionCompleted and
                ' TestDBConnection2Completed can tell their DBsetting replies apart only by which
                ' event fired.
                RaiseEvent TestDBConnectionCompleted(Me, New TestDBConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' No request parameters; the reply is a single string.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' Conversions.ToString turns a Nothing first entry into Nothing instead of throwing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync()
            ' For callers that never need to cancel or tell apart a particular HelloWorld call.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' Guards the one-time creation of the HelloWorld callback.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                ' Kept for every later HelloWorldAsync call on this instance.
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' Nothing is sent beyond the SOAP envelope.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per HelloWorldAsync call, after the reply, a fault or a cancellation.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' Skips the cast and the EventArgs allocation when nobody listens to
            ' HelloWorldCompleted.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string reply reaches handlers inside HelloWorldCompletedEventArgs, still
                ' boxed in Results.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/chkUserID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function chkUserID() As String
            ' Takes no arguments, so whatever the service checks comes from its own side of the
            ' connection.
            Dim results() As Object = Me.Invoke("chkUserID", New Object(-1) {})
            ' The run-time string conversion would turn a non-string entry into its text form
            ' rather than reject it. For example, a boxed Integer 5 becomes "5".
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub chkUserIDAsync()
            ' UserState stays Nothing for chkUserID calls started through this overload.
            Me.chkUserIDAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub chkUserIDAsync(ByVal userState As Object)
            If (Me.chkUserIDOperationCompleted Is Nothing) Then
                ' Points the cached field at OnchkUserIDOperationCompleted. The lower-case c of
                ' the operation name appears in every related name.
                Me.chkUserIDOperationCompleted = AddressOf Me.OnchkUserIDOperationCompleted
            End If
            ' Sent with an empty parameter array, like the blocking call.
            Me.InvokeAsync("chkUserID", New Object(-1) {}, Me.chkUserIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for chkUserIDAsync.
        ''' </summary>
        Private Sub OnchkUserIDOperationCompleted(ByVal arg As Object)
            ' When chkUserIDCompleted has no handler, the reply is ignored.
            If (Not (Me.chkUserIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is Me, and the EventArgs wraps the four values the library produced.
                RaiseEvent chkUserIDCompleted(Me, New chkUserIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/TestConnection", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestConnection() As String
            ' No parameters; the string reply is returned as received.
            Dim results() As Object = Me.Invoke("TestConnection", New Object(-1) {})
            ' Uses the same string conversion as HelloWorld, so a Nothing entry returns Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TestConnectionAsync()
            ' Starts TestConnection without a userState, so CancelAsync cannot target it.
            Me.TestConnectionAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestConnectionAsync(ByVal userState As Object)
            If (Me.TestConnectionOperationCompleted Is Nothing) Then
                ' Created once, and reused by later TestConnectionAsync calls.
                Me.TestConnectionOperationCompleted = AddressOf Me.OnTestConnectionOperationCompleted
            End If
            ' With the empty array, the request body holds only the operation's wrapper element,
            ' with no child elements.
            Me.InvokeAsync("TestConnection", New Object(-1) {}, Me.TestConnectionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called when a TestConnectionAsync request finishes, fails or is cancelled.
        ''' </summary>
        Private Sub OnTestConnectionOperationCompleted(ByVal arg As Object)
            ' Returns at once when TestConnectionCompleted has no handler.
            If (Not (Me.TestConnectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read the connection test's string through the EventArgs built here.
                RaiseEvent TestConnectionCompleted(Me, New TestConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsConnected", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsConnected() As Boolean
            ' The reply is an xs:boolean element.
            Dim results() As Object = Me.Invoke("IsConnected", New Object(-1) {})
            ' CType unboxes the deserialized Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsConnectedAsync()
            ' Forwards to the overload that takes userState, passing Nothing.
            Me.IsConnectedAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsConnectedAsync(ByVal userState As Object)
            If (Me.IsConnectedOperationCompleted Is Nothing) Then
                ' Bound to this proxy once and then reused.
                Me.IsConnectedOperationCompleted = AddressOf Me.OnIsConnectedOperationCompleted
            End If
            ' No arguments are sent. The Boolean arrives through the callback, not as a return
            ' value.
            Me.InvokeAsync("IsConnected", New Object(-1) {}, Me.IsConnectedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an IsConnectedAsync call finishes.
        ''' </summary>
        Private Sub OnIsConnectedOperationCompleted(ByVal arg As Object)
            ' An IsConnected completion with no handler is discarded here.
            If (Not (Me.IsConnectedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean stays boxed in Results; it is not unboxed in this method, unlike in
                ' the blocking IsConnected.
                RaiseEvent IsConnectedCompleted(Me, New IsConnectedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LookUpCompanyName", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LookUpCompanyName(ByVal encMac As String) As String
            ' encMac is the only element sent.
            Dim results() As Object = Me.Invoke("LookUpCompanyName", New Object() {encMac})
            ' The company name comes back as a string. It is passed unchanged, not trimmed or
            ' checked.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LookUpCompanyNameAsync(ByVal encMac As String)
            ' Passes encMac on with a Nothing userState.
            Me.LookUpCompanyNameAsync(encMac, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LookUpCompanyNameAsync(ByVal encMac As String, ByVal userState As Object)
            If (Me.LookUpCompanyNameOperationCompleted Is Nothing) Then
                ' Cached callback for LookUpCompanyName, built on first use.
                Me.LookUpCompanyNameOperationCompleted = AddressOf Me.OnLookUpCompanyNameOperationCompleted
            End If
            ' Sends the single encMac element, and completion arrives at
            ' OnLookUpCompanyNameOperationCompleted. A SOAP fault from the service shows up as the
            ' event's Error rather than being thrown here.
            Me.InvokeAsync("LookUpCompanyName", New Object() {encMac}, Me.LookUpCompanyNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles the finished LookUpCompanyName request.
        ''' </summary>
        Private Sub OnLookUpCompanyNameOperationCompleted(ByVal arg As Object)
            ' Without a LookUpCompanyNameCompleted handler, the company name is lost.
            If (Not (Me.LookUpCompanyNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers find the company name string in the Results array.
                RaiseEvent LookUpCompanyNameCompleted(Me, New LookUpCompanyNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCompanyID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCompanyID(ByVal encMac As String, ByVal CompanyName As String) As String
            ' encMac is sent first, then CompanyName.
            Dim results() As Object = Me.Invoke("GetCompanyID", New Object() {encMac, CompanyName})
            ' The ID comes back as a String, although other operations take companyid as an
            ' Integer. Callers convert it themselves.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCompanyIDAsync(ByVal encMac As String, ByVal CompanyName As String)
            ' Adds Nothing as userState and forwards encMac and CompanyName in the same order.
            Me.GetCompanyIDAsync(encMac, CompanyName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCompanyIDAsync(ByVal encMac As String, ByVal CompanyName As String, ByVal userState As Object)
            If (Me.GetCompanyIDOperationCompleted Is Nothing) Then
                ' One delegate per proxy serves every GetCompanyID completion.
                Me.GetCompanyIDOperationCompleted = AddressOf Me.OnGetCompanyIDOperationCompleted
            End If
            ' The element order, encMac then CompanyName, matches the blocking GetCompanyID.
            Me.InvokeAsync("GetCompanyID", New Object() {encMac, CompanyName}, Me.GetCompanyIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for GetCompanyIDAsync.
        ''' </summary>
        Private Sub OnGetCompanyIDOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers before doing any work.
            If (Not (Me.GetCompanyIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers still receive the ID as a string, because nothing on this path converts
                ' it to Integer.
                RaiseEvent GetCompanyIDCompleted(Me, New GetCompanyIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VerifyUserName", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VerifyUserName(ByVal encMac As String, ByVal UserID As String, ByVal Password As String, ByVal CompanyID As Integer) As String
            ' Order is encMac, UserID, Password, CompanyID. UserID and Password are both strings,
            ' so swapping them still compiles but sends the wrong values.
            Dim results() As Object = Me.Invoke("VerifyUserName", New Object() {encMac, UserID, Password, CompanyID})
            ' The reply is a string, not a Boolean. How callers read it is up to them.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VerifyUserNameAsync(ByVal encMac As String, ByVal UserID As String, ByVal Password As String, ByVal CompanyID As Integer)
            ' The four values are forwarded in the same order, followed by a Nothing userState.
            Me.VerifyUserNameAsync(encMac, UserID, Password, CompanyID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VerifyUserNameAsync(ByVal encMac As String, ByVal UserID As String, ByVal Password As String, ByVal CompanyID As Integer, ByVal userState As Object)
            If (Me.VerifyUserNameOperationCompleted Is Nothing) Then
                ' The delegate is built once per proxy.
                Me.VerifyUserNameOperationCompleted = AddressOf Me.OnVerifyUserNameOperationCompleted
            End If
            ' Argument order must match VerifyUserName; this array is built separately from the
            ' one above.
            Me.InvokeAsync("VerifyUserName", New Object() {encMac, UserID, Password, CompanyID}, Me.VerifyUserNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for VerifyUserNameAsync.
        ''' </summary>
        Private Sub OnVerifyUserNameOperationCompleted(ByVal arg As Object)
            ' Stops here when no one handles VerifyUserNameCompleted.
            If (Not (Me.VerifyUserNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string reply reaches handlers unchanged, inside
                ' VerifyUserNameCompletedEventArgs.
                RaiseEvent VerifyUserNameCompleted(Me, New VerifyUserNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetStockByLocation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStockByLocation(ByVal encMac As String, ByVal company_id As Integer, ByVal whereclause As String) As String
            ' company_id goes out as an xs:int between encMac and whereclause. whereclause is sent
            ' as a plain string element.
            Dim results() As Object = Me.Invoke("GetStockByLocation", New Object() {encMac, company_id, whereclause})
            ' A run-time string conversion, so Nothing stays Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStockByLocationAsync(ByVal encMac As String, ByVal company_id As Integer, ByVal whereclause As String)
            ' Forwards encMac, company_id and whereclause, then Nothing.
            Me.GetStockByLocationAsync(encMac, company_id, whereclause, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStockByLocationAsync(ByVal encMac As String, ByVal company_id As Integer, ByVal whereclause As String, ByVal userState As Object)
            If (Me.GetStockByLocationOperationCompleted Is Nothing) Then
                ' Cached so later GetStockByLocationAsync calls skip the AddressOf.
                Me.GetStockByLocationOperationCompleted = AddressOf Me.OnGetStockByLocationOperationCompleted
            End If
            ' company_id is boxed into the array between the two strings, in the blocking call's
            ' order.
            Me.InvokeAsync("GetStockByLocation", New Object() {encMac, company_id, whereclause}, Me.GetStockByLocationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetStockByLocationAsync.
        ''' </summary>
        Private Sub OnGetStockByLocationOperationCompleted(ByVal arg As Object)
            ' No handler means the string reply is dropped.
            If (Not (Me.GetStockByLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the reply string through GetStockByLocationCompletedEventArgs.
                RaiseEvent GetStockByLocationCompleted(Me, New GetStockByLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/StockCountConfirm", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StockCountConfirm(ByVal encmac As String, ByVal ServerIP As String, ByVal _SerialNo As String, ByVal _LctCode As String, ByVal _ItemCode As String, ByVal _ItemDesc As String, ByVal _UOM As String, ByVal _Qty As String, ByVal _RetrieveQty As String, ByVal UserID As String) As String
            ' Ten values in this order: encmac, ServerIP, serial number, location code, item code,
            ' item description, UOM, quantity, retrieved quantity, UserID. Quantities travel as
            ' strings, so no numeric check happens here.
            Dim results() As Object = Me.Invoke("StockCountConfirm", New Object() {encmac, ServerIP, _SerialNo, _LctCode, _ItemCode, _ItemDesc, _UOM, _Qty, _RetrieveQty, UserID})
            ' The service's reply string is returned as is.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub StockCountConfirmAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal _SerialNo As String, ByVal _LctCode As String, ByVal _ItemCode As String, ByVal _ItemDesc As String, ByVal _UOM As String, ByVal _Qty As String, ByVal _RetrieveQty As String, ByVal UserID As String)
            ' Parameter names beginning with an underscore still become element names on the wire
            ' exactly as written.
            Me.StockCountConfirmAsync(encmac, ServerIP, _SerialNo, _LctCode, _ItemCode, _ItemDesc, _UOM, _Qty, _RetrieveQty, UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub StockCountConfirmAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal _SerialNo As String, ByVal _LctCode As String, ByVal _ItemCode As String, ByVal _ItemDesc As String, ByVal _UOM As String, ByVal _Qty As String, ByVal _RetrieveQty As String, ByVal UserID As String, ByVal userState As Object)
            ' False on every StockCountConfirmAsync call after the first on this proxy.
            If (Me.StockCountConfirmOperationCompleted Is Nothing) Then
                ' Binds the StockCountConfirm completion method to this instance.
                Me.StockCountConfirmOperationCompleted = AddressOf Me.OnStockCountConfirmOperationCompleted
            End If
            ' Must list the same ten values in the same order as StockCountConfirm.
            Me.InvokeAsync("StockCountConfirm", New Object() {encmac, ServerIP, _SerialNo, _LctCode, _ItemCode, _ItemDesc, _UOM, _Qty, _RetrieveQty, UserID}, Me.StockCountConfirmOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per StockCountConfirmAsync call, whether it succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnStockCountConfirmOperationCompleted(ByVal arg As Object)
            ' Without a StockCountConfirmCompleted handler, the outcome of the count confirmation
            ' goes unseen.
            If (Not (Me.StockCountConfirmCompletedEvent) Is Nothing) Then
                ' Turns the Object argument back into the library's completion record.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string reply and any error travel together in
                ' StockCountConfirmCompletedEventArgs.
                RaiseEvent StockCountConfirmCompleted(Me, New StockCountConfirmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/StockCountConfirm2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StockCountConfirm2(ByVal encMac As String, ByVal serialno As String, ByVal locationcode As String, ByVal itemcode As String, ByVal itemdesc As String, ByVal uom As String, ByVal quantity As String, ByVal ret_quantity As String, ByVal username As String, ByVal companyid As Integer) As String
            ' Order differs from StockCountConfirm. There is no ServerIP, username comes ninth and
            ' companyid last, as an Integer. Quantities are still strings.
            Dim results() As Object = Me.Invoke("StockCountConfirm2", New Object() {encMac, serialno, locationcode, itemcode, itemdesc, uom, quantity, ret_quantity, username, companyid})
            ' The reply string passes through the run-time conversion, as in StockCountConfirm.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub StockCountConfirm2Async(ByVal encMac As String, ByVal serialno As String, ByVal locationcode As String, ByVal itemcode As String, ByVal itemdesc As String, ByVal uom As String, ByVal quantity As String, ByVal ret_quantity As String, ByVal username As String, ByVal companyid As Integer)
            ' companyid, the last of the ten values, is forwarded ahead of the Nothing userState.
            Me.StockCountConfirm2Async(encMac, serialno, locationcode, itemcode, itemdesc, uom, quantity, ret_quantity, username, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub StockCountConfirm2Async(ByVal encMac As String, ByVal serialno As String, ByVal locationcode As String, ByVal itemcode As String, ByVal itemdesc As String, ByVal uom As String, ByVal quantity As String, ByVal ret_quantity As String, ByVal username As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.StockCountConfirm2OperationCompleted Is Nothing) Then
                ' Set once, then shared by both StockCountConfirm2Async overloads.
                Me.StockCountConfirm2OperationCompleted = AddressOf Me.OnStockCountConfirm2OperationCompleted
            End If
            ' Same ten values, same order, as StockCountConfirm2.
            Me.InvokeAsync("StockCountConfirm2", New Object() {encMac, serialno, locationcode, itemcode, itemdesc, uom, quantity, ret_quantity, username, companyid}, Me.StockCountConfirm2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for StockCountConfirm2Async. It is separate from StockCountConfirm's
        ''' callback, so the two operations raise different events.
        ''' </summary>
        Private Sub OnStockCountConfirm2OperationCompleted(ByVal arg As Object)
            ' Skips all work when StockCountConfirm2Completed has no handler.
            If (Not (Me.StockCountConfirm2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Sender is this proxy. Cancelled is True for a call stopped by CancelAsync.
                RaiseEvent StockCountConfirm2Completed(Me, New StockCountConfirm2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsValidStock", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsValidStock(ByVal encmac As String, ByVal ServerIP As String, ByVal _SerialNo As String, ByVal CompanyID As Integer) As String
            ' ServerIP is sent second, then the serial number and CompanyID.
            Dim results() As Object = Me.Invoke("IsValidStock", New Object() {encmac, ServerIP, _SerialNo, CompanyID})
            ' The reply is a String. IsValidStock2 is the variant that returns a Boolean.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsValidStockAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal _SerialNo As String, ByVal CompanyID As Integer)
            ' Forwards all four values and adds Nothing as userState.
            Me.IsValidStockAsync(encmac, ServerIP, _SerialNo, CompanyID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsValidStockAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal _SerialNo As String, ByVal CompanyID As Integer, ByVal userState As Object)
            If (Me.IsValidStockOperationCompleted Is Nothing) Then
                ' Created once per proxy for IsValidStock completions.
                Me.IsValidStockOperationCompleted = AddressOf Me.OnIsValidStockOperationCompleted
            End If
            ' CompanyID is boxed last, after the three strings.
            Me.InvokeAsync("IsValidStock", New Object() {encmac, ServerIP, _SerialNo, CompanyID}, Me.IsValidStockOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for IsValidStockAsync.
        ''' </summary>
        Private Sub OnIsValidStockOperationCompleted(ByVal arg As Object)
            ' No IsValidStockCompleted handler means the string answer is discarded.
            If (Not (Me.IsValidStockCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the string answer, not a Boolean, because that is what
                ' IsValidStock returns.
                RaiseEvent IsValidStockCompleted(Me, New IsValidStockCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetStockInfoBySerialNo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStockInfoBySerialNo(ByVal encmac As String, ByVal ServerIP As String, ByVal SerialNo As String, ByVal CompanyID As Integer) As String
            ' Same parameter layout as IsValidStock: encmac, ServerIP, SerialNo, CompanyID.
            Dim results() As Object = Me.Invoke("GetStockInfoBySerialNo", New Object() {encmac, ServerIP, SerialNo, CompanyID})
            ' The stock details come back packed in one string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStockInfoBySerialNoAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal SerialNo As String, ByVal CompanyID As Integer)
            ' Forwards to the userState overload with Nothing.
            Me.GetStockInfoBySerialNoAsync(encmac, ServerIP, SerialNo, CompanyID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStockInfoBySerialNoAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal SerialNo As String, ByVal CompanyID As Integer, ByVal userState As Object)
            If (Me.GetStockInfoBySerialNoOperationCompleted Is Nothing) Then
                ' Built on the first GetStockInfoBySerialNoAsync call.
                Me.GetStockInfoBySerialNoOperationCompleted = AddressOf Me.OnGetStockInfoBySerialNoOperationCompleted
            End If
            ' The argument order, encmac, ServerIP, SerialNo, CompanyID, must match the blocking
            ' call.
            Me.InvokeAsync("GetStockInfoBySerialNo", New Object() {encmac, ServerIP, SerialNo, CompanyID}, Me.GetStockInfoBySerialNoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetStockInfoBySerialNoAsync.
        ''' </summary>
        Private Sub OnGetStockInfoBySerialNoOperationCompleted(ByVal arg As Object)
            ' Returns early when no handler is attached.
            If (Not (Me.GetStockInfoBySerialNoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The packed stock string reaches handlers inside Results, unparsed.
                RaiseEvent GetStockInfoBySerialNoCompleted(Me, New GetStockInfoBySerialNoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetStockInfoBySerialNo2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStockInfoBySerialNo2(ByVal encmac As String, ByVal SerialNo As String, ByVal CompanyID As Integer) As System.Data.DataSet
            ' Unlike GetStockInfoBySerialNo, no ServerIP is sent, and the reply is a DataSet.
            Dim results() As Object = Me.Invoke("GetStockInfoBySerialNo2", New Object() {encmac, SerialNo, CompanyID})
            ' The reply is read into a new DataSet each call.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStockInfoBySerialNo2Async(ByVal encmac As String, ByVal SerialNo As String, ByVal CompanyID As Integer)
            ' Forwards the three values with a Nothing userState.
            Me.GetStockInfoBySerialNo2Async(encmac, SerialNo, CompanyID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStockInfoBySerialNo2Async(ByVal encmac As String, ByVal SerialNo As String, ByVal CompanyID As Integer, ByVal userState As Object)
            If (Me.GetStockInfoBySerialNo2OperationCompleted Is Nothing) Then
                ' Cached for every later GetStockInfoBySerialNo2Async call.
                Me.GetStockInfoBySerialNo2OperationCompleted = AddressOf Me.OnGetStockInfoBySerialNo2OperationCompleted
            End If
            ' Three values go out, with no ServerIP, as in the blocking GetStockInfoBySerialNo2.
            Me.InvokeAsync("GetStockInfoBySerialNo2", New Object() {encmac, SerialNo, CompanyID}, Me.GetStockInfoBySerialNo2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetStockInfoBySerialNo2Async.
        ''' </summary>
        Private Sub OnGetStockInfoBySerialNo2OperationCompleted(ByVal arg As Object)
            ' A DataSet reply with no handler is dropped here.
            If (Not (Me.GetStockInfoBySerialNo2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The deserialized DataSet is handed to handlers inside Results.
                RaiseEvent GetStockInfoBySerialNo2Completed(Me, New GetStockInfoBySerialNo2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetItemInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemInfo(ByVal encmac As String, ByVal ServerIP As String, ByVal ItemCode As String, ByVal CompanyID As Integer) As String
            ' ServerIP again sits between encmac and the item code.
            Dim results() As Object = Me.Invoke("GetItemInfo", New Object() {encmac, ServerIP, ItemCode, CompanyID})
            ' Run-time string conversion of the first reply entry.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetItemInfoAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal ItemCode As String, ByVal CompanyID As Integer)
            ' Forwards encmac, ServerIP, ItemCode and CompanyID, then Nothing.
            Me.GetItemInfoAsync(encmac, ServerIP, ItemCode, CompanyID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetItemInfoAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal ItemCode As String, ByVal CompanyID As Integer, ByVal userState As Object)
            If (Me.GetItemInfoOperationCompleted Is Nothing) Then
                ' Bound once per proxy.
                Me.GetItemInfoOperationCompleted = AddressOf Me.OnGetItemInfoOperationCompleted
            End If
            ' The same four values as GetItemInfo, in the same order.
            Me.InvokeAsync("GetItemInfo", New Object() {encmac, ServerIP, ItemCode, CompanyID}, Me.GetItemInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetItemInfoAsync.
        ''' </summary>
        Private Sub OnGetItemInfoOperationCompleted(ByVal arg As Object)
            ' Stops when GetItemInfoCompleted has no handler.
            If (Not (Me.GetItemInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the item string through GetItemInfoCompletedEventArgs.
                RaiseEvent GetItemInfoCompleted(Me, New GetItemInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetItemInfoBySerialDataset", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemInfoBySerialDataset(ByVal encmac As String, ByVal serialno As String, ByVal companyid As Integer) As System.Data.DataSet
            ' Three values: encmac, serialno, companyid as an Integer.
            Dim results() As Object = Me.Invoke("GetItemInfoBySerialDataset", New Object() {encmac, serialno, companyid})
            ' The reply is deserialized into a DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetItemInfoBySerialDatasetAsync(ByVal encmac As String, ByVal serialno As String, ByVal companyid As Integer)
            ' Passes Nothing as userState, so handlers cannot tell these calls apart by UserState.
            Me.GetItemInfoBySerialDatasetAsync(encmac, serialno, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetItemInfoBySerialDatasetAsync(ByVal encmac As String, ByVal serialno As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.GetItemInfoBySerialDatasetOperationCompleted Is Nothing) Then
                ' The delegate is reused after the first call.
                Me.GetItemInfoBySerialDatasetOperationCompleted = AddressOf Me.OnGetItemInfoBySerialDatasetOperationCompleted
            End If
            ' companyid is boxed as an Integer after serialno.
            Me.InvokeAsync("GetItemInfoBySerialDataset", New Object() {encmac, serialno, companyid}, Me.GetItemInfoBySerialDatasetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetItemInfoBySerialDatasetAsync.
        ''' </summary>
        Private Sub OnGetItemInfoBySerialDatasetOperationCompleted(ByVal arg As Object)
            ' No handler means the DataSet reply is not kept.
            If (Not (Me.GetItemInfoBySerialDatasetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataSet travels to handlers inside Results.
                RaiseEvent GetItemInfoBySerialDatasetCompleted(Me, New GetItemInfoBySerialDatasetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SearchProposeLocation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchProposeLocation(ByVal encmac As String, ByVal ServerIP As String, ByVal ItemCode As String, ByVal UOM As String, ByVal CompanyID As Integer, ByVal _UserID As String) As String
            ' CompanyID is an Integer placed before _UserID. Both follow ItemCode and UOM.
            Dim results() As Object = Me.Invoke("SearchProposeLocation", New Object() {encmac, ServerIP, ItemCode, UOM, CompanyID, _UserID})
            ' The proposed location comes back as a string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchProposeLocationAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal ItemCode As String, ByVal UOM As String, ByVal CompanyID As Integer, ByVal _UserID As String)
            ' Forwards the six values in order, then Nothing.
            Me.SearchProposeLocationAsync(encmac, ServerIP, ItemCode, UOM, CompanyID, _UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchProposeLocationAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal ItemCode As String, ByVal UOM As String, ByVal CompanyID As Integer, ByVal _UserID As String, ByVal userState As Object)
            If (Me.SearchProposeLocationOperationCompleted Is Nothing) Then
                ' Built on the first SearchProposeLocationAsync call only.
                Me.SearchProposeLocationOperationCompleted = AddressOf Me.OnSearchProposeLocationOperationCompleted
            End If
            ' CompanyID sits fifth and _UserID sixth, as in SearchProposeLocation.
            Me.InvokeAsync("SearchProposeLocation", New Object() {encmac, ServerIP, ItemCode, UOM, CompanyID, _UserID}, Me.SearchProposeLocationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SearchProposeLocationAsync.
        ''' </summary>
        Private Sub OnSearchProposeLocationOperationCompleted(ByVal arg As Object)
            ' The proposed location is dropped when nobody subscribes.
            If (Not (Me.SearchProposeLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the proposed location string, or the Error, in
                ' SearchProposeLocationCompletedEventArgs.
                RaiseEvent SearchProposeLocationCompleted(Me, New SearchProposeLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLocationList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocationList(ByVal encmac As String, ByVal ServerIP As String) As String
            ' Only encmac and ServerIP are sent; no company is passed.
            Dim results() As Object = Me.Invoke("GetLocationList", New Object() {encmac, ServerIP})
            ' Run-time string conversion, so a Nothing entry returns Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLocationListAsync(ByVal encmac As String, ByVal ServerIP As String)
            ' Forwards encmac and ServerIP with a Nothing userState.
            Me.GetLocationListAsync(encmac, ServerIP, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLocationListAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal userState As Object)
            If (Me.GetLocationListOperationCompleted Is Nothing) Then
                ' Cached delegate for GetLocationList completions.
                Me.GetLocationListOperationCompleted = AddressOf Me.OnGetLocationListOperationCompleted
            End If
            ' Only two strings go out, as in the blocking call.
            Me.InvokeAsync("GetLocationList", New Object() {encmac, ServerIP}, Me.GetLocationListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetLocationListAsync.
        ''' </summary>
        Private Sub OnGetLocationListOperationCompleted(ByVal arg As Object)
            ' Skips work when GetLocationListCompleted has no handler.
            If (Not (Me.GetLocationListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The location list string reaches handlers unchanged.
                RaiseEvent GetLocationListCompleted(Me, New GetLocationListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/StockTransferConfirm", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StockTransferConfirm(ByVal encmac As String, ByVal ServerIP As String, ByVal _SerialNo As String, ByVal _LctCode As String, ByVal _NewLctCode As String, ByVal _UserID As String) As String
            ' Order is serial number, current location, new location, then user. Swapping _LctCode
            ' and _NewLctCode still compiles but moves the stock the other way.
            Dim results() As Object = Me.Invoke("StockTransferConfirm", New Object() {encmac, ServerIP, _SerialNo, _LctCode, _NewLctCode, _UserID})
            ' The reply string is returned unchanged.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub StockTransferConfirmAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal _SerialNo As String, ByVal _LctCode As String, ByVal _NewLctCode As String, ByVal _UserID As String)
            ' Forwards the six strings, keeping _LctCode before _NewLctCode, then Nothing.
            Me.StockTransferConfirmAsync(encmac, ServerIP, _SerialNo, _LctCode, _NewLctCode, _UserID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub StockTransferConfirmAsync(ByVal encmac As String, ByVal ServerIP As String, ByVal _SerialNo As String, ByVal _LctCode As String, ByVal _NewLctCode As String, ByVal _UserID As String, ByVal userState As Object)
            If (Me.StockTransferConfirmOperationCompleted Is Nothing) Then
                ' Bound once for StockTransferConfirm completions.
                Me.StockTransferConfirmOperationCompleted = AddressOf Me.OnStockTransferConfirmOperationCompleted
            End If
            ' The same six values in the same order as StockTransferConfirm. Swapping the two
            ' location codes here would reverse the move just as it would in the blocking call.
            Me.InvokeAsync("StockTransferConfirm", New Object() {encmac, ServerIP, _SerialNo, _LctCode, _NewLctCode, _UserID}, Me.StockTransferConfirmOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for StockTransferConfirmAsync.
        ''' </summary>
        Private Sub OnStockTransferConfirmOperationCompleted(ByVal arg As Object)
            ' A transfer result with no handler is not reported anywhere.
            If (Not (Me.StockTransferConfirmCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the reply string along with Error and Cancelled.
                RaiseEvent StockTransferConfirmCompleted(Me, New StockTransferConfirmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/StockTransferConfirm2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StockTransferConfirm2(ByVal encmac As String, ByVal serialno As String, ByVal oriqty As Double, ByVal newqty As Double, ByVal ori_loc_code As String, ByVal new_loc_code As String, ByVal isFull As Boolean, ByVal username As String) As String
            ' oriqty and newqty go out as xs:double and isFull as xs:boolean, unlike the string
            ' quantities of the count operations. ori_loc_code precedes new_loc_code.
            Dim results() As Object = Me.Invoke("StockTransferConfirm2", New Object() {encmac, serialno, oriqty, newqty, ori_loc_code, new_loc_code, isFull, username})
            ' The service's reply string is returned unchanged.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub StockTransferConfirm2Async(ByVal encmac As String, ByVal serialno As String, ByVal oriqty As Double, ByVal newqty As Double, ByVal ori_loc_code As String, ByVal new_loc_code As String, ByVal isFull As Boolean, ByVal username As String)
            ' Forwards the Doubles and the Boolean unchanged, then Nothing.
            Me.StockTransferConfirm2Async(encmac, serialno, oriqty, newqty, ori_loc_code, new_loc_code, isFull, username, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub StockTransferConfirm2Async(ByVal encmac As String, ByVal serialno As String, ByVal oriqty As Double, ByVal newqty As Double, ByVal ori_loc_code As String, ByVal new_loc_code As String, ByVal isFull As Boolean, ByVal username As String, ByVal userState As Object)
            If (Me.StockTransferConfirm2OperationCompleted Is Nothing) Then
                ' Built once per proxy for StockTransferConfirm2 completions.
                Me.StockTransferConfirm2OperationCompleted = AddressOf Me.OnStockTransferConfirm2OperationCompleted
            End If
            ' The Doubles and the Boolean are boxed into the argument array here; order must match
            ' StockTransferConfirm2.
            Me.InvokeAsync("StockTransferConfirm2", New Object() {encmac, serialno, oriqty, newqty, ori_loc_code, new_loc_code, isFull, username}, Me.StockTransferConfirm2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for StockTransferConfirm2Async.
        ''' </summary>
        Private Sub OnStockTransferConfirm2OperationCompleted(ByVal arg As Object)
            ' Returns early when StockTransferConfirm2Completed has no handler.
            If (Not (Me.StockTransferConfirm2CompletedEvent) Is Nothing) Then
                ' Typed access to the four completion values.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The reply string goes to handlers inside
                ' StockTransferConfirm2CompletedEventArgs.
                RaiseEvent StockTransferConfirm2Completed(Me, New StockTransferConfirm2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SearchStockInDB", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchStockInDB(ByVal encmac As String, ByVal SerialNo As String, ByVal ItemCode As String, ByVal CompanyID As Integer) As System.Data.DataSet
            ' SerialNo precedes ItemCode; both are strings, so their order cannot be caught by the
            ' compiler.
            Dim results() As Object = Me.Invoke("SearchStockInDB", New Object() {encmac, SerialNo, ItemCode, CompanyID})
            ' The reply is read into a new DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchStockInDBAsync(ByVal encmac As String, ByVal SerialNo As String, ByVal ItemCode As String, ByVal CompanyID As Integer)
            ' Forwards SerialNo before ItemCode, then CompanyID and Nothing.
            Me.SearchStockInDBAsync(encmac, SerialNo, ItemCode, CompanyID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchStockInDBAsync(ByVal encmac As String, ByVal SerialNo As String, ByVal ItemCode As String, ByVal CompanyID As Integer, ByVal userState As Object)
            If (Me.SearchStockInDBOperationCompleted Is Nothing) Then
                ' The delegate is created once and reused.
                Me.SearchStockInDBOperationCompleted = AddressOf Me.OnSearchStockInDBOperationCompleted
            End If
            ' The same order as the blocking SearchStockInDB: encmac, SerialNo, ItemCode,
            ' CompanyID.
            Me.InvokeAsync("SearchStockInDB", New Object() {encmac, SerialNo, ItemCode, CompanyID}, Me.SearchStockInDBOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SearchStockInDBAsync.
        ''' </summary>
        Private Sub OnSearchStockInDBOperationCompleted(ByVal arg As Object)
            ' The DataSet reply is dropped when no handler is attached.
            If (Not (Me.SearchStockInDBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the DataSet inside Results.
                RaiseEvent SearchStockInDBCompleted(Me, New SearchStockInDBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HandleConfirmByDateSet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HandleConfirmByDateSet(ByVal encmac As String, ByVal ds As System.Data.DataSet, ByVal addinfo As System.Data.DataSet) As String
            ' ds is sent before addinfo. Both DataSets are serialized whole.
            Dim results() As Object = Me.Invoke("HandleConfirmByDateSet", New Object() {encmac, ds, addinfo})
            ' Run-time string conversion of the reply.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HandleConfirmByDateSetAsync(ByVal encmac As String, ByVal ds As System.Data.DataSet, ByVal addinfo As System.Data.DataSet)
            ' Forwards both DataSets by reference; they are serialized only when the request is
            ' written.
            Me.HandleConfirmByDateSetAsync(encmac, ds, addinfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HandleConfirmByDateSetAsync(ByVal encmac As String, ByVal ds As System.Data.DataSet, ByVal addinfo As System.Data.DataSet, ByVal userState As Object)
            If (Me.HandleConfirmByDateSetOperationCompleted Is Nothing) Then
                ' Bound on the first HandleConfirmByDateSetAsync call.
                Me.HandleConfirmByDateSetOperationCompleted = AddressOf Me.OnHandleConfirmByDateSetOperationCompleted
            End If
            ' ds comes before addinfo, as in the blocking call.
            Me.InvokeAsync("HandleConfirmByDateSet", New Object() {encmac, ds, addinfo}, Me.HandleConfirmByDateSetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for HandleConfirmByDateSetAsync.
        ''' </summary>
        Private Sub OnHandleConfirmByDateSetOperationCompleted(ByVal arg As Object)
            ' No handler means the confirmation reply is ignored.
            If (Not (Me.HandleConfirmByDateSetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the reply string and any error through this EventArgs.
                RaiseEvent HandleConfirmByDateSetCompleted(Me, New HandleConfirmByDateSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SearchStockSQLSerial", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchStockSQLSerial(ByVal encmac As String, ByVal sqlstatement As String, ByVal setting_table As String, ByVal companyid As Integer) As System.Data.DataSet
            ' sqlstatement and setting_table are sent as plain string elements. companyid comes
            ' last as an Integer.
            Dim results() As Object = Me.Invoke("SearchStockSQLSerial", New Object() {encmac, sqlstatement, setting_table, companyid})
            ' The rows come back as a DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchStockSQLSerialAsync(ByVal encmac As String, ByVal sqlstatement As String, ByVal setting_table As String, ByVal companyid As Integer)
            ' Forwards the four values with Nothing as userState.
            Me.SearchStockSQLSerialAsync(encmac, sqlstatement, setting_table, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchStockSQLSerialAsync(ByVal encmac As String, ByVal sqlstatement As String, ByVal setting_table As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.SearchStockSQLSerialOperationCompleted Is Nothing) Then
                ' Cached callback for SearchStockSQLSerial.
                Me.SearchStockSQLSerialOperationCompleted = AddressOf Me.OnSearchStockSQLSerialOperationCompleted
            End If
            ' sqlstatement and setting_table go out as strings, with companyid boxed last.
            Me.InvokeAsync("SearchStockSQLSerial", New Object() {encmac, sqlstatement, setting_table, companyid}, Me.SearchStockSQLSerialOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SearchStockSQLSerialAsync.
        ''' </summary>
        Private Sub OnSearchStockSQLSerialOperationCompleted(ByVal arg As Object)
            ' Skips everything when SearchStockSQLSerialCompleted has no handler.
            If (Not (Me.SearchStockSQLSerialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataSet of rows travels inside Results to each handler.
                RaiseEvent SearchStockSQLSerialCompleted(Me, New SearchStockSQLSerialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SearchItemCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchItemCode(ByVal encmac As String, ByVal company_id As Integer) As String()
            ' Sends encmac and company_id only; no search term is passed.
            Dim results() As Object = Me.Invoke("SearchItemCode", New Object() {encmac, company_id})
            ' The reply element is deserialized into a String array, returned as the serializer
            ' built it.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchItemCodeAsync(ByVal encmac As String, ByVal company_id As Integer)
            ' Forwards encmac and company_id, then Nothing.
            Me.SearchItemCodeAsync(encmac, company_id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchItemCodeAsync(ByVal encmac As String, ByVal company_id As Integer, ByVal userState As Object)
            If (Me.SearchItemCodeOperationCompleted Is Nothing) Then
                ' Built once for SearchItemCode completions.
                Me.SearchItemCodeOperationCompleted = AddressOf Me.OnSearchItemCodeOperationCompleted
            End If
            ' The same two elements as the blocking SearchItemCode, so no search term goes out.
            Me.InvokeAsync("SearchItemCode", New Object() {encmac, company_id}, Me.SearchItemCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SearchItemCodeAsync.
        ''' </summary>
        Private Sub OnSearchItemCodeOperationCompleted(ByVal arg As Object)
            ' The string array is discarded when nobody subscribes.
            If (Not (Me.SearchItemCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the array of item codes inside Results.
                RaiseEvent SearchItemCodeCompleted(Me, New SearchItemCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SearchItemCodeByKeyword", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchItemCodeByKeyword(ByVal encmac As String, ByVal keyword As String, ByVal companyid As Integer) As String()
            ' keyword sits between encmac and companyid.
            Dim results() As Object = Me.Invoke("SearchItemCodeByKeyword", New Object() {encmac, keyword, companyid})
            ' A reference cast: Nothing returns Nothing, and an entry that is not a String array
            ' throws InvalidCastException.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchItemCodeByKeywordAsync(ByVal encmac As String, ByVal keyword As String, ByVal companyid As Integer)
            ' Forwards keyword between encmac and companyid, then Nothing.
            Me.SearchItemCodeByKeywordAsync(encmac, keyword, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchItemCodeByKeywordAsync(ByVal encmac As String, ByVal keyword As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.SearchItemCodeByKeywordOperationCompleted Is Nothing) Then
                ' Cached after the first SearchItemCodeByKeywordAsync call.
                Me.SearchItemCodeByKeywordOperationCompleted = AddressOf Me.OnSearchItemCodeByKeywordOperationCompleted
            End If
            ' The three values follow the blocking call's order.
            Me.InvokeAsync("SearchItemCodeByKeyword", New Object() {encmac, keyword, companyid}, Me.SearchItemCodeByKeywordOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SearchItemCodeByKeywordAsync.
        ''' </summary>
        Private Sub OnSearchItemCodeByKeywordOperationCompleted(ByVal arg As Object)
            ' Returns at once without a handler.
            If (Not (Me.SearchItemCodeByKeywordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The matching item codes reach handlers as the string array in Results.
                RaiseEvent SearchItemCodeByKeywordCompleted(Me, New SearchItemCodeByKeywordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SearchItemCodeByPartialCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchItemCodeByPartialCode(ByVal encmac As String, ByVal partialcode As String, ByVal companyid As Integer) As String()
            ' partialcode sits between encmac and companyid, as keyword does in
            ' SearchItemCodeByKeyword.
            Dim results() As Object = Me.Invoke("SearchItemCodeByPartialCode", New Object() {encmac, partialcode, companyid})
            ' A reference cast to String(), so there is no element-by-element conversion.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchItemCodeByPartialCodeAsync(ByVal encmac As String, ByVal partialcode As String, ByVal companyid As Integer)
            ' Forwards partialcode and companyid, then Nothing.
            Me.SearchItemCodeByPartialCodeAsync(encmac, partialcode, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchItemCodeByPartialCodeAsync(ByVal encmac As String, ByVal partialcode As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.SearchItemCodeByPartialCodeOperationCompleted Is Nothing) Then
                ' Bound once for SearchItemCodeByPartialCode completions.
                Me.SearchItemCodeByPartialCodeOperationCompleted = AddressOf Me.OnSearchItemCodeByPartialCodeOperationCompleted
            End If
            ' partialcode is second and companyid third, as in the blocking call.
            Me.InvokeAsync("SearchItemCodeByPartialCode", New Object() {encmac, partialcode, companyid}, Me.SearchItemCodeByPartialCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SearchItemCodeByPartialCodeAsync.
        ''' </summary>
        Private Sub OnSearchItemCodeByPartialCodeOperationCompleted(ByVal arg As Object)
            ' No handler means the code list is dropped.
            If (Not (Me.SearchItemCodeByPartialCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the string array through
                ' SearchItemCodeByPartialCodeCompletedEventArgs.
                RaiseEvent SearchItemCodeByPartialCodeCompleted(Me, New SearchItemCodeByPartialCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SearchUOMbyItemCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchUOMbyItemCode(ByVal encmac As String, ByVal item_code As String) As String
            ' No company is sent, only encmac and item_code.
            Dim results() As Object = Me.Invoke("SearchUOMbyItemCode", New Object() {encmac, item_code})
            ' The units come back as one string. LookupUOMListByItemCode is the variant that
            ' returns an array.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchUOMbyItemCodeAsync(ByVal encmac As String, ByVal item_code As String)
            ' Forwards encmac and item_code with a Nothing userState.
            Me.SearchUOMbyItemCodeAsync(encmac, item_code, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchUOMbyItemCodeAsync(ByVal encmac As String, ByVal item_code As String, ByVal userState As Object)
            If (Me.SearchUOMbyItemCodeOperationCompleted Is Nothing) Then
                ' Cached delegate for SearchUOMbyItemCode.
                Me.SearchUOMbyItemCodeOperationCompleted = AddressOf Me.OnSearchUOMbyItemCodeOperationCompleted
            End If
            ' Two strings go out, and no company.
            Me.InvokeAsync("SearchUOMbyItemCode", New Object() {encmac, item_code}, Me.SearchUOMbyItemCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SearchUOMbyItemCodeAsync.
        ''' </summary>
        Private Sub OnSearchUOMbyItemCodeOperationCompleted(ByVal arg As Object)
            ' Skips work when no handler is attached.
            If (Not (Me.SearchUOMbyItemCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The single UOM string reaches handlers inside Results.
                RaiseEvent SearchUOMbyItemCodeCompleted(Me, New SearchUOMbyItemCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetItemInfoDataset", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItemInfoDataset(ByVal encmac As String, ByVal item_code As String, ByVal companyid As Integer) As System.Data.DataSet
            ' item_code precedes companyid, which is sent as an xs:int.
            Dim results() As Object = Me.Invoke("GetItemInfoDataset", New Object() {encmac, item_code, companyid})
            ' A reference cast: a DataSet passes through, and Nothing stays Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetItemInfoDatasetAsync(ByVal encmac As String, ByVal item_code As String, ByVal companyid As Integer)
            ' Forwards item_code and companyid, then Nothing.
            Me.GetItemInfoDatasetAsync(encmac, item_code, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetItemInfoDatasetAsync(ByVal encmac As String, ByVal item_code As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.GetItemInfoDatasetOperationCompleted Is Nothing) Then
                ' Created on first use, then reused.
                Me.GetItemInfoDatasetOperationCompleted = AddressOf Me.OnGetItemInfoDatasetOperationCompleted
            End If
            ' item_code precedes companyid, as in GetItemInfoDataset.
            Me.InvokeAsync("GetItemInfoDataset", New Object() {encmac, item_code, companyid}, Me.GetItemInfoDatasetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetItemInfoDatasetAsync.
        ''' </summary>
        Private Sub OnGetItemInfoDatasetOperationCompleted(ByVal arg As Object)
            ' The item DataSet is dropped when nobody listens.
            If (Not (Me.GetItemInfoDatasetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the DataSet inside GetItemInfoDatasetCompletedEventArgs.
                RaiseEvent GetItemInfoDatasetCompleted(Me, New GetItemInfoDatasetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsSaveStockTransferOK", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsSaveStockTransferOK(ByVal encmac As String, ByVal dsmaster As System.Data.DataSet, ByVal dsdetailB As System.Data.DataSet, ByVal dsdetailA As System.Data.DataSet, ByVal companyid As Integer) As String
            ' dsdetailB is sent before dsdetailA. Swapping the two DataSets still compiles but
            ' sends them under each other's element names.
            Dim results() As Object = Me.Invoke("IsSaveStockTransferOK", New Object() {encmac, dsmaster, dsdetailB, dsdetailA, companyid})
            ' The reply is a string, not a Boolean.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsSaveStockTransferOKAsync(ByVal encmac As String, ByVal dsmaster As System.Data.DataSet, ByVal dsdetailB As System.Data.DataSet, ByVal dsdetailA As System.Data.DataSet, ByVal companyid As Integer)
            ' Keeps dsdetailB ahead of dsdetailA when forwarding, then adds Nothing.
            Me.IsSaveStockTransferOKAsync(encmac, dsmaster, dsdetailB, dsdetailA, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsSaveStockTransferOKAsync(ByVal encmac As String, ByVal dsmaster As System.Data.DataSet, ByVal dsdetailB As System.Data.DataSet, ByVal dsdetailA As System.Data.DataSet, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.IsSaveStockTransferOKOperationCompleted Is Nothing) Then
                ' Bound once for IsSaveStockTransferOK completions.
                Me.IsSaveStockTransferOKOperationCompleted = AddressOf Me.OnIsSaveStockTransferOKOperationCompleted
            End If
            ' Order master, detail B, detail A, company must match the blocking call.
            Me.InvokeAsync("IsSaveStockTransferOK", New Object() {encmac, dsmaster, dsdetailB, dsdetailA, companyid}, Me.IsSaveStockTransferOKOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for IsSaveStockTransferOKAsync.
        ''' </summary>
        Private Sub OnIsSaveStockTransferOKOperationCompleted(ByVal arg As Object)
            ' Without a handler, the save result is never reported.
            If (Not (Me.IsSaveStockTransferOKCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result goes to handlers together with any Error from the call.
                RaiseEvent IsSaveStockTransferOKCompleted(Me, New IsSaveStockTransferOKCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SearchLocationList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchLocationList(ByVal encmac As String) As String()
            ' encmac is the only value sent.
            Dim results() As Object = Me.Invoke("SearchLocationList", New Object() {encmac})
            ' A reference cast to String(); Nothing comes back as Nothing.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchLocationListAsync(ByVal encmac As String)
            ' Forwards encmac with Nothing as userState.
            Me.SearchLocationListAsync(encmac, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchLocationListAsync(ByVal encmac As String, ByVal userState As Object)
            If (Me.SearchLocationListOperationCompleted Is Nothing) Then
                ' Cached after the first SearchLocationListAsync call.
                Me.SearchLocationListOperationCompleted = AddressOf Me.OnSearchLocationListOperationCompleted
            End If
            ' The single encmac element, as in the blocking call.
            Me.InvokeAsync("SearchLocationList", New Object() {encmac}, Me.SearchLocationListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SearchLocationListAsync.
        ''' </summary>
        Private Sub OnSearchLocationListOperationCompleted(ByVal arg As Object)
            ' Returns early when SearchLocationListCompleted has no handler.
            If (Not (Me.SearchLocationListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the location list as a string array.
                RaiseEvent SearchLocationListCompleted(Me, New SearchLocationListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SearchLocationByCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchLocationByCode(ByVal locationcode As String) As System.Data.DataSet
            ' Unlike most operations, no encmac or company is sent, only locationcode.
            Dim results() As Object = Me.Invoke("SearchLocationByCode", New Object() {locationcode})
            ' A reference cast of the first reply entry to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchLocationByCodeAsync(ByVal locationcode As String)
            ' Forwards locationcode alone, then Nothing.
            Me.SearchLocationByCodeAsync(locationcode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchLocationByCodeAsync(ByVal locationcode As String, ByVal userState As Object)
            If (Me.SearchLocationByCodeOperationCompleted Is Nothing) Then
                ' Built once for SearchLocationByCode completions.
                Me.SearchLocationByCodeOperationCompleted = AddressOf Me.OnSearchLocationByCodeOperationCompleted
            End If
            ' Only locationcode goes out; this call carries no encmac or company.
            Me.InvokeAsync("SearchLocationByCode", New Object() {locationcode}, Me.SearchLocationByCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SearchLocationByCodeAsync.
        ''' </summary>
        Private Sub OnSearchLocationByCodeOperationCompleted(ByVal arg As Object)
            ' No handler means the location DataSet is discarded.
            If (Not (Me.SearchLocationByCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataSet travels to handlers inside Results.
                RaiseEvent SearchLocationByCodeCompleted(Me, New SearchLocationByCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SearchLocationCodeByPartialCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchLocationCodeByPartialCode(ByVal part_lct_code As String) As String()
            ' Also sent without encmac; part_lct_code is the single element.
            Dim results() As Object = Me.Invoke("SearchLocationCodeByPartialCode", New Object() {part_lct_code})
            ' A reference cast to String(), with no per-element conversion.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchLocationCodeByPartialCodeAsync(ByVal part_lct_code As String)
            ' Forwards part_lct_code with a Nothing userState.
            Me.SearchLocationCodeByPartialCodeAsync(part_lct_code, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchLocationCodeByPartialCodeAsync(ByVal part_lct_code As String, ByVal userState As Object)
            If (Me.SearchLocationCodeByPartialCodeOperationCompleted Is Nothing) Then
                ' Cached delegate for SearchLocationCodeByPartialCode.
                Me.SearchLocationCodeByPartialCodeOperationCompleted = AddressOf Me.OnSearchLocationCodeByPartialCodeOperationCompleted
            End If
            ' The single part_lct_code element, with no encmac.
            Me.InvokeAsync("SearchLocationCodeByPartialCode", New Object() {part_lct_code}, Me.SearchLocationCodeByPartialCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SearchLocationCodeByPartialCodeAsync.
        ''' </summary>
        Private Sub OnSearchLocationCodeByPartialCodeOperationCompleted(ByVal arg As Object)
            ' Skips work without a handler.
            If (Not (Me.SearchLocationCodeByPartialCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Matching location codes reach handlers as a string array.
                RaiseEvent SearchLocationCodeByPartialCodeCompleted(Me, New SearchLocationCodeByPartialCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LookupUOMListByItemCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LookupUOMListByItemCode(ByVal encmac As String, ByVal itemcode As String, ByVal company_id As Integer) As String()
            ' company_id is an Integer and is sent last.
            Dim results() As Object = Me.Invoke("LookupUOMListByItemCode", New Object() {encmac, itemcode, company_id})
            ' A reference cast; an entry that is not a String array throws InvalidCastException.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub LookupUOMListByItemCodeAsync(ByVal encmac As String, ByVal itemcode As String, ByVal company_id As Integer)
            ' Forwards itemcode and company_id, then Nothing.
            Me.LookupUOMListByItemCodeAsync(encmac, itemcode, company_id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LookupUOMListByItemCodeAsync(ByVal encmac As String, ByVal itemcode As String, ByVal company_id As Integer, ByVal userState As Object)
            If (Me.LookupUOMListByItemCodeOperationCompleted Is Nothing) Then
                ' Bound once for LookupUOMListByItemCode completions.
                Me.LookupUOMListByItemCodeOperationCompleted = AddressOf Me.OnLookupUOMListByItemCodeOperationCompleted
            End If
            ' company_id is boxed last, after itemcode.
            Me.InvokeAsync("LookupUOMListByItemCode", New Object() {encmac, itemcode, company_id}, Me.LookupUOMListByItemCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for LookupUOMListByItemCodeAsync.
        ''' </summary>
        Private Sub OnLookupUOMListByItemCodeOperationCompleted(ByVal arg As Object)
            ' The UOM list is dropped when nobody subscribes.
            If (Not (Me.LookupUOMListByItemCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the UOM list as a string array inside Results.
                RaiseEvent LookupUOMListByItemCodeCompleted(Me, New LookupUOMListByItemCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsValidStock2", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsValidStock2(ByVal encmac As String, ByVal serialno As String, ByVal companyid As Integer) As Boolean
            ' Boolean counterpart of IsValidStock. No ServerIP is sent.
            Dim results() As Object = Me.Invoke("IsValidStock2", New Object() {encmac, serialno, companyid})
            ' CType unboxes the deserialized xs:boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsValidStock2Async(ByVal encmac As String, ByVal serialno As String, ByVal companyid As Integer)
            ' Forwards serialno and companyid with Nothing as userState.
            Me.IsValidStock2Async(encmac, serialno, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsValidStock2Async(ByVal encmac As String, ByVal serialno As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.IsValidStock2OperationCompleted Is Nothing) Then
                ' Created on the first IsValidStock2Async call.
                Me.IsValidStock2OperationCompleted = AddressOf Me.OnIsValidStock2OperationCompleted
            End If
            ' Three values, with no ServerIP, as in the blocking IsValidStock2.
            Me.InvokeAsync("IsValidStock2", New Object() {encmac, serialno, companyid}, Me.IsValidStock2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for IsValidStock2Async.
        ''' </summary>
        Private Sub OnIsValidStock2OperationCompleted(ByVal arg As Object)
            ' Returns at once when IsValidStock2Completed has no handler.
            If (Not (Me.IsValidStock2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean stays boxed in Results when handed to handlers.
                RaiseEvent IsValidStock2Completed(Me, New IsValidStock2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsValidItemCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsValidItemCode(ByVal encmac As String, ByVal itemcode As String, ByVal companyid As Integer) As Boolean
            ' itemcode precedes companyid.
            Dim results() As Object = Me.Invoke("IsValidItemCode", New Object() {encmac, itemcode, companyid})
            ' Conversions.ToBoolean turns a Nothing entry into False. A string entry such as
            ' "True" would also be converted rather than rejected.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsValidItemCodeAsync(ByVal encmac As String, ByVal itemcode As String, ByVal companyid As Integer)
            ' Forwards itemcode and companyid, then Nothing.
            Me.IsValidItemCodeAsync(encmac, itemcode, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsValidItemCodeAsync(ByVal encmac As String, ByVal itemcode As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.IsValidItemCodeOperationCompleted Is Nothing) Then
                ' Cached for IsValidItemCode completions.
                Me.IsValidItemCodeOperationCompleted = AddressOf Me.OnIsValidItemCodeOperationCompleted
            End If
            ' itemcode is second and companyid third.
            Me.InvokeAsync("IsValidItemCode", New Object() {encmac, itemcode, companyid}, Me.IsValidItemCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for IsValidItemCodeAsync.
        ''' </summary>
        Private Sub OnIsValidItemCodeOperationCompleted(ByVal arg As Object)
            ' No handler means the validity answer is lost.
            If (Not (Me.IsValidItemCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the boxed Boolean through IsValidItemCodeCompletedEventArgs.
                RaiseEvent IsValidItemCodeCompleted(Me, New IsValidItemCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/isValidUOM", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function isValidUOM(ByVal encmac As String, ByVal uom As String, ByVal companyid As Integer) As Boolean
            ' The lower-case isValidUOM name is part of the SOAP action and element name and must
            ' keep this exact case.
            Dim results() As Object = Me.Invoke("isValidUOM", New Object() {encmac, uom, companyid})
            ' Run-time Boolean conversion; a numeric entry converts as 0 to False and any other
            ' number to True.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub isValidUOMAsync(ByVal encmac As String, ByVal uom As String, ByVal companyid As Integer)
            ' Forwards uom and companyid with a Nothing userState.
            Me.isValidUOMAsync(encmac, uom, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub isValidUOMAsync(ByVal encmac As String, ByVal uom As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.isValidUOMOperationCompleted Is Nothing) Then
                ' Bound once, under the lower-case operation name.
                Me.isValidUOMOperationCompleted = AddressOf Me.OnisValidUOMOperationCompleted
            End If
            ' The string "isValidUOM" must keep the lower-case i to match the method and its SOAP
            ' metadata.
            Me.InvokeAsync("isValidUOM", New Object() {encmac, uom, companyid}, Me.isValidUOMOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for isValidUOMAsync.
        ''' </summary>
        Private Sub OnisValidUOMOperationCompleted(ByVal arg As Object)
            ' Skips everything without an isValidUOMCompleted handler.
            If (Not (Me.isValidUOMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the boxed Boolean inside isValidUOMCompletedEventArgs.
                RaiseEvent isValidUOMCompleted(Me, New isValidUOMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsLocationValidToMove", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsLocationValidToMove(ByVal encmac As String, ByVal location_code As String, ByVal item_code As String, ByVal item_uom As String, ByVal serial_no As String, ByVal quantity As Double) As Boolean
            ' quantity is a Double here, while the count operations send quantities as strings.
            ' The location code comes first, ahead of item, UOM and serial.
            Dim results() As Object = Me.Invoke("IsLocationValidToMove", New Object() {encmac, location_code, item_code, item_uom, serial_no, quantity})
            ' The Boolean reply is unboxed.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsLocationValidToMoveAsync(ByVal encmac As String, ByVal location_code As String, ByVal item_code As String, ByVal item_uom As String, ByVal serial_no As String, ByVal quantity As Double)
            ' Forwards the five values, including the Double quantity, then Nothing.
            Me.IsLocationValidToMoveAsync(encmac, location_code, item_code, item_uom, serial_no, quantity, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsLocationValidToMoveAsync(ByVal encmac As String, ByVal location_code As String, ByVal item_code As String, ByVal item_uom As String, ByVal serial_no As String, ByVal quantity As Double, ByVal userState As Object)
            If (Me.IsLocationValidToMoveOperationCompleted Is Nothing) Then
                ' Created once for IsLocationValidToMove completions.
                Me.IsLocationValidToMoveOperationCompleted = AddressOf Me.OnIsLocationValidToMoveOperationCompleted
            End If
            ' quantity is boxed as a Double in sixth place, matching the blocking call.
            Me.InvokeAsync("IsLocationValidToMove", New Object() {encmac, location_code, item_code, item_uom, serial_no, quantity}, Me.IsLocationValidToMoveOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for IsLocationValidToMoveAsync.
        ''' </summary>
        Private Sub OnIsLocationValidToMoveOperationCompleted(ByVal arg As Object)
            ' Returns early when nobody handles IsLocationValidToMoveCompleted.
            If (Not (Me.IsLocationValidToMoveCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean answer travels inside Results to each handler.
                RaiseEvent IsLocationValidToMoveCompleted(Me, New IsLocationValidToMoveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsValidLocationCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsValidLocationCode(ByVal encmac As String, ByVal locationcode As String, ByVal companyid As Integer) As Boolean
            ' locationcode precedes companyid.
            Dim results() As Object = Me.Invoke("IsValidLocationCode", New Object() {encmac, locationcode, companyid})
            ' Conversions.ToBoolean gives False for a Nothing entry instead of throwing.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsValidLocationCodeAsync(ByVal encmac As String, ByVal locationcode As String, ByVal companyid As Integer)
            ' Forwards locationcode and companyid, then Nothing.
            Me.IsValidLocationCodeAsync(encmac, locationcode, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsValidLocationCodeAsync(ByVal encmac As String, ByVal locationcode As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.IsValidLocationCodeOperationCompleted Is Nothing) Then
                ' Cached after the first IsValidLocationCodeAsync call.
                Me.IsValidLocationCodeOperationCompleted = AddressOf Me.OnIsValidLocationCodeOperationCompleted
            End If
            ' locationcode precedes companyid, as in the blocking call.
            Me.InvokeAsync("IsValidLocationCode", New Object() {encmac, locationcode, companyid}, Me.IsValidLocationCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for IsValidLocationCodeAsync.
        ''' </summary>
        Private Sub OnIsValidLocationCodeOperationCompleted(ByVal arg As Object)
            ' No handler means the answer is dropped.
            If (Not (Me.IsValidLocationCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the boxed Boolean through IsValidLocationCodeCompletedEventArgs.
                RaiseEvent IsValidLocationCodeCompleted(Me, New IsValidLocationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LookupInfoCompleteSerial", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LookupInfoCompleteSerial(ByVal encmac As String, ByVal serialno As String, ByVal companyid As Integer) As System.Data.DataSet
            ' The reply is read into a new DataSet.
            Dim results() As Object = Me.Invoke("LookupInfoCompleteSerial", New Object() {encmac, serialno, companyid})
            ' A reference cast; Nothing returns Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LookupInfoCompleteSerialAsync(ByVal encmac As String, ByVal serialno As String, ByVal companyid As Integer)
            ' Forwards serialno and companyid with Nothing as userState.
            Me.LookupInfoCompleteSerialAsync(encmac, serialno, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LookupInfoCompleteSerialAsync(ByVal encmac As String, ByVal serialno As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.LookupInfoCompleteSerialOperationCompleted Is Nothing) Then
                ' Bound once for LookupInfoCompleteSerial completions.
                Me.LookupInfoCompleteSerialOperationCompleted = AddressOf Me.OnLookupInfoCompleteSerialOperationCompleted
            End If
            ' The same three values, in the same order, as the blocking call.
            Me.InvokeAsync("LookupInfoCompleteSerial", New Object() {encmac, serialno, companyid}, Me.LookupInfoCompleteSerialOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for LookupInfoCompleteSerialAsync.
        ''' </summary>
        Private Sub OnLookupInfoCompleteSerialOperationCompleted(ByVal arg As Object)
            ' The serial DataSet is dropped when nobody listens.
            If (Not (Me.LookupInfoCompleteSerialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the DataSet inside Results.
                RaiseEvent LookupInfoCompleteSerialCompleted(Me, New LookupInfoCompleteSerialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LookupInfoCompleteItemCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LookupInfoCompleteItemCode(ByVal encmac As String, ByVal itemcode As String, ByVal companyid As Integer) As System.Data.DataSet
            ' Same layout as LookupInfoCompleteSerial, with an item code in place of the serial
            ' number.
            Dim results() As Object = Me.Invoke("LookupInfoCompleteItemCode", New Object() {encmac, itemcode, companyid})
            ' A reference cast of the reply to DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LookupInfoCompleteItemCodeAsync(ByVal encmac As String, ByVal itemcode As String, ByVal companyid As Integer)
            ' Forwards itemcode and companyid, then Nothing.
            Me.LookupInfoCompleteItemCodeAsync(encmac, itemcode, companyid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LookupInfoCompleteItemCodeAsync(ByVal encmac As String, ByVal itemcode As String, ByVal companyid As Integer, ByVal userState As Object)
            If (Me.LookupInfoCompleteItemCodeOperationCompleted Is Nothing) Then
                ' Cached for LookupInfoCompleteItemCode completions.
                Me.LookupInfoCompleteItemCodeOperationCompleted = AddressOf Me.OnLookupInfoCompleteItemCodeOperationCompleted
            End If
            ' itemcode is second and companyid third.
            Me.InvokeAsync("LookupInfoCompleteItemCode", New Object() {encmac, itemcode, companyid}, Me.LookupInfoCompleteItemCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for LookupInfoCompleteItemCodeAsync.
        ''' </summary>
        Private Sub OnLookupInfoCompleteItemCodeOperationCompleted(ByVal arg As Object)
            ' Skips work when no handler is attached.
            If (Not (Me.LookupInfoCompleteItemCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The item DataSet travels to handlers inside this EventArgs.
                RaiseEvent LookupInfoCompleteItemCodeCompleted(Me, New LookupInfoCompleteItemCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckLicencing", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckLicencing(ByVal machineEnc As String) As Boolean
            ' machineEnc is the only value sent; no company or user is passed.
            Dim results() As Object = Me.Invoke("CheckLicencing", New Object() {machineEnc})
            ' The reply is an xs:boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CheckLicencingAsync(ByVal machineEnc As String)
            ' Forwards machineEnc with a Nothing userState.
            Me.CheckLicencingAsync(machineEnc, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CheckLicencingAsync(ByVal machineEnc As String, ByVal userState As Object)
            If (Me.CheckLicencingOperationCompleted Is Nothing) Then
                ' Built once for CheckLicencing completions.
                Me.CheckLicencingOperationCompleted = AddressOf Me.OnCheckLicencingOperationCompleted
            End If
            ' machineEnc is the only element sent, as in the blocking call.
            Me.InvokeAsync("CheckLicencing", New Object() {machineEnc}, Me.CheckLicencingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for CheckLicencingAsync.
        ''' </summary>
        Private Sub OnCheckLicencingOperationCompleted(ByVal arg As Object)
            ' Without a handler, the licence answer goes unseen.
            If (Not (Me.CheckLicencingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the boxed Boolean together with Error and Cancelled.
                RaiseEvent CheckLicencingCompleted(Me, New CheckLicencingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterMachine", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterMachine(ByVal devicename As String, ByVal machineEnc As String) As Boolean
            ' devicename is sent before machineEnc. Both are strings, so swapping them compiles
            ' unnoticed.
            Dim results() As Object = Me.Invoke("RegisterMachine", New Object() {devicename, machineEnc})
            ' Conversions.ToBoolean yields False for a Nothing entry.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RegisterMachineAsync(ByVal devicename As String, ByVal machineEnc As String)
            ' Forwards devicename before machineEnc, then Nothing.
            Me.RegisterMachineAsync(devicename, machineEnc, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RegisterMachineAsync(ByVal devicename As String, ByVal machineEnc As String, ByVal userState As Object)
            If (Me.RegisterMachineOperationCompleted Is Nothing) Then
                ' Cached after the first RegisterMachineAsync call.
                Me.RegisterMachineOperationCompleted = AddressOf Me.OnRegisterMachineOperationCompleted
            End If
            ' devicename comes first and machineEnc second, matching RegisterMachine.
            Me.InvokeAsync("RegisterMachine", New Object() {devicename, machineEnc}, Me.RegisterMachineOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for RegisterMachineAsync.
        ''' </summary>
        Private Sub OnRegisterMachineOperationCompleted(ByVal arg As Object)
            ' Returns at once when RegisterMachineCompleted has no handler.
            If (Not (Me.RegisterMachineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The registration answer reaches handlers as a boxed Boolean.
                RaiseEvent RegisterMachineCompleted(Me, New RegisterMachineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSQLServerDate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSQLServerDate() As String
            ' No parameters; the server date comes back as a string, not a DateTime, so callers
            ' parse it themselves.
            Dim results() As Object = Me.Invoke("GetSQLServerDate", New Object(-1) {})
            ' Run-time string conversion; the date text is not parsed here.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSQLServerDateAsync()
            ' Starts GetSQLServerDate with no userState.
            Me.GetSQLServerDateAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSQLServerDateAsync(ByVal userState As Object)
            If (Me.GetSQLServerDateOperationCompleted Is Nothing) Then
                ' Bound once for GetSQLServerDate completions.
                Me.GetSQLServerDateOperationCompleted = AddressOf Me.OnGetSQLServerDateOperationCompleted
            End If
            ' The empty array sends no parameters, as in the blocking call.
            Me.InvokeAsync("GetSQLServerDate", New Object(-1) {}, Me.GetSQLServerDateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetSQLServerDateAsync.
        ''' </summary>
        Private Sub OnGetSQLServerDateOperationCompleted(ByVal arg As Object)
            ' The date string is dropped without a handler.
            If (Not (Me.GetSQLServerDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the server date still as text inside Results.
                RaiseEvent GetSQLServerDateCompleted(Me, New GetSQLServerDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AuthenticateDevice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AuthenticateDevice(ByVal machineEnc As String) As Integer
            ' machineEnc is the only value sent.
            Dim results() As Object = Me.Invoke("AuthenticateDevice", New Object() {machineEnc})
            ' The reply is an xs:int element unboxed to Integer.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AuthenticateDeviceAsync(ByVal machineEnc As String)
            ' Forwards machineEnc with Nothing as userState.
            Me.AuthenticateDeviceAsync(machineEnc, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AuthenticateDeviceAsync(ByVal machineEnc As String, ByVal userState As Object)
            If (Me.AuthenticateDeviceOperationCompleted Is Nothing) Then
                ' Created once for AuthenticateDevice completions.
                Me.AuthenticateDeviceOperationCompleted = AddressOf Me.OnAuthenticateDeviceOperationCompleted
            End If
            ' The single machineEnc element, as in the blocking AuthenticateDevice.
            Me.InvokeAsync("AuthenticateDevice", New Object() {machineEnc}, Me.AuthenticateDeviceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AuthenticateDeviceAsync.
        ''' </summary>
        Private Sub OnAuthenticateDeviceOperationCompleted(ByVal arg As Object)
            ' Returns early without an AuthenticateDeviceCompleted handler.
            If (Not (Me.AuthenticateDeviceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer reply stays boxed in Results for handlers. Only the blocking call
                ' converts it, with Nothing turning into 0.
                RaiseEvent AuthenticateDeviceCompleted(Me, New AuthenticateDeviceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetExpiryDate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetExpiryDate(ByVal EncMac As String) As String
            ' EncMac is capitalised differently from other operations' encMac. The element name
            ' follows this parameter name exactly.
            Dim results() As Object = Me.Invoke("GetExpiryDate", New Object() {EncMac})
            ' The expiry date arrives as a string, not a DateTime.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetExpiryDateAsync(ByVal EncMac As String)
            ' Forwards EncMac, with its capital E, and a Nothing userState.
            Me.GetExpiryDateAsync(EncMac, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetExpiryDateAsync(ByVal EncMac As String, ByVal userState As Object)
            If (Me.GetExpiryDateOperationCompleted Is Nothing) Then
                ' Cached after the first GetExpiryDateAsync call.
                Me.GetExpiryDateOperationCompleted = AddressOf Me.OnGetExpiryDateOperationCompleted
            End If
            ' The single EncMac element, named exactly as in GetExpiryDate.
            Me.InvokeAsync("GetExpiryDate", New Object() {EncMac}, Me.GetExpiryDateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetExpiryDateAsync.
        ''' </summary>
        Private Sub OnGetExpiryDateOperationCompleted(ByVal arg As Object)
            ' Skips everything when no handler is attached.
            If (Not (Me.GetExpiryDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the expiry date as a string, unparsed.
                RaiseEvent GetExpiryDateCompleted(Me, New GetExpiryDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSQLDate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSQLDate() As String
            ' Takes no parameters, like GetSQLServerDate, but calls a separate web method.
            Dim results() As Object = Me.Invoke("GetSQLDate", New Object(-1) {})
            ' Run-time string conversion; Nothing stays Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSQLDateAsync()
            ' Starts GetSQLDate without a userState.
            Me.GetSQLDateAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSQLDateAsync(ByVal userState As Object)
            If (Me.GetSQLDateOperationCompleted Is Nothing) Then
                ' Bound once for GetSQLDate completions, separate from the GetSQLServerDate
                ' callback.
                Me.GetSQLDateOperationCompleted = AddressOf Me.OnGetSQLDateOperationCompleted
            End If
            ' No parameters are sent, as in the blocking GetSQLDate.
            Me.InvokeAsync("GetSQLDate", New Object(-1) {}, Me.GetSQLDateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetSQLDateAsync.
        ''' </summary>
        Private Sub OnGetSQLDateOperationCompleted(ByVal arg As Object)
            ' No handler means the date string is lost.
            If (Not (Me.GetSQLDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the date text through GetSQLDateCompletedEventArgs.
                RaiseEvent GetSQLDateCompleted(Me, New GetSQLDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/EncryptString", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EncryptString(ByVal s As String) As String
            ' The string is sent to the service and the result returned; nothing is computed on
            ' this side.
            Dim results() As Object = Me.Invoke("EncryptString", New Object() {s})
            ' The service's result is converted with the run-time string conversion and returned
            ' as it came.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EncryptStringAsync(ByVal s As String)
            ' Forwards s with a Nothing userState.
            Me.EncryptStringAsync(s, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EncryptStringAsync(ByVal s As String, ByVal userState As Object)
            If (Me.EncryptStringOperationCompleted Is Nothing) Then
                ' Cached for EncryptString completions.
                Me.EncryptStringOperationCompleted = AddressOf Me.OnEncryptStringOperationCompleted
            End If
            ' Sends s as the only element; no local processing happens before or after.
            Me.InvokeAsync("EncryptString", New Object() {s}, Me.EncryptStringOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for EncryptStringAsync.
        ''' </summary>
        Private Sub OnEncryptStringOperationCompleted(ByVal arg As Object)
            ' Returns early when EncryptStringCompleted has no handler.
            If (Not (Me.EncryptStringCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the service's output string inside Results.
                RaiseEvent EncryptStringCompleted(Me, New EncryptStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DecryptString", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DecryptString(ByVal s As String) As String
            ' Counterpart of EncryptString; also processed by the service, not locally.
            Dim results() As Object = Me.Invoke("DecryptString", New Object() {s})
            ' Run-time string conversion of the reply.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DecryptStringAsync(ByVal s As String)
            ' Forwards s with Nothing as userState.
            Me.DecryptStringAsync(s, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DecryptStringAsync(ByVal s As String, ByVal userState As Object)
            If (Me.DecryptStringOperationCompleted Is Nothing) Then
                ' Built once for DecryptString completions.
                Me.DecryptStringOperationCompleted = AddressOf Me.OnDecryptStringOperationCompleted
            End If
            ' s is the single element, as in the blocking DecryptString.
            Me.InvokeAsync("DecryptString", New Object() {s}, Me.DecryptStringOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for DecryptStringAsync.
        ''' </summary>
        Private Sub OnDecryptStringOperationCompleted(ByVal arg As Object)
            ' Without a handler the reply is discarded.
            If (Not (Me.DecryptStringCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the service's output string through
                ' DecryptStringCompletedEventArgs.
                RaiseEvent DecryptStringCompleted(Me, New DecryptStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/TestReconstruct", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TestReconstruct(ByVal eMac As String) As String
            ' eMac is the single element sent.
            Dim results() As Object = Me.Invoke("TestReconstruct", New Object() {eMac})
            ' Run-time string conversion; a Nothing entry returns Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TestReconstructAsync(ByVal eMac As String)
            ' Forwards eMac with a Nothing userState.
            Me.TestReconstructAsync(eMac, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TestReconstructAsync(ByVal eMac As String, ByVal userState As Object)
            If (Me.TestReconstructOperationCompleted Is Nothing) Then
                ' Cached after the first TestReconstructAsync call.
                Me.TestReconstructOperationCompleted = AddressOf Me.OnTestReconstructOperationCompleted
            End If
            ' eMac is the only element sent.
            Me.InvokeAsync("TestReconstruct", New Object() {eMac}, Me.TestReconstructOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for TestReconstructAsync.
        ''' </summary>
        Private Sub OnTestReconstructOperationCompleted(ByVal arg As Object)
            ' Skips work when TestReconstructCompleted has no handler.
            If (Not (Me.TestReconstructCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the reply string inside TestReconstructCompletedEventArgs, with
                ' the proxy as sender.
                RaiseEvent TestReconstructCompleted(Me, New TestReconstructCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' The base CancelAsync is Protected; this Shadows exposes it publicly. It targets the
            ' pending call started with the same userState object. The cancelled call still raises
            ' its Completed event, with Cancelled set.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' An address counts as local only when its host is localhost, compared without regard to
        ''' case, and its port is 1024 or above. Example: localhost on port 8080 gives True.
        ''' Localhost on the default HTTP port 80 gives False, and so does any other host name or IP
        ''' address, including 127.0.0.1.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before any System.Uri is built.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Reached for Nothing, so neither the constructor nor the Url setter builds a Uri
                ' from a missing address.
                Return false
            End If
            ' A relative or unparseable address throws UriFormatException here. The exception
            ' propagates out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' When the address gives no port, Uri.Port reports the scheme default. An http address
            ' without a port therefore counts as 80 and fails this test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Both tests passed. For example, host LOCALHOST on port 5000 returns True, since
                ' the name comparison ignores case.
                Return true
            End If
            ' Reached for localhost below port 1024 and for every other host. For example, a
            ' remote host on port 8080 returns False.
            Return false
        End Function
    End Class
    
End Namespace
