Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace eStockCardOnlineActivation
    
    ''' <summary>
    ''' WebServiceBinding names the ActivationSoap binding whose operations these members call, and
    ''' each method's SoapDocumentMethod attribute supplies the SOAPAction and namespaces.
    ''' DebuggerStepThrough makes the debugger step over these members when stepping in from calling
    ''' code. DesignerCategory("code") makes the designer open this component class as plain code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ActivationSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Activation
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One SendOrPostCallback field per remote operation. Each stays Nothing until the first
        ''' Async call of that operation binds it to the matching On...OperationCompleted method.
        ''' Later calls reuse the same delegate instead of creating a new one each time, so all
        ''' pending calls of one operation report through a single callback and are told apart only
        ''' by their userState.
        ''' </summary>
        Private GetCustomerRecordByProductSerialOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCustomerRecordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertCustomerRecordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertCustomerRecordByProductSerialOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenerateActivationCodeNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenerateActivationCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UserAuthenticationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsValidWebCredentialOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsValidProductSerialNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsValidProductSerialNumberAlreadyActivatedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsValidProductSerialNumberByEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenerateModuleCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenerateModuleCodeUsingProductSerialNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMemberRecordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveActivationCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SavePDAActivationCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveActivationCodeNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsvalidDeactivationCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeActivationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOrderQtyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsEmailAlreadyRegisterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetActivatedActivationCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInstalledCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveModuleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PreGenProductSerialNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPackageModuleByProductSerialOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EncryptOrderCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DecryptOrderCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EncryptMD5OperationCompleted As System.Threading.SendOrPostCallback
        
        Private CallActivationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ActivationNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPurchasedSummaryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPurchasedSummaryNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetActivationRecordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetActivationRecordByProductIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GenerateMobileActivationCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsActivationCodeCorrectGenOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InsertInstallStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateInstallOrUninstallStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateUsageStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateExtendStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Is True once a caller has assigned UseDefaultCredentials, or when the constructor found
        ''' a non-local endpoint. The Url setter reads it to decide whether it may switch default
        ''' credentials back off on its own; once True it never goes back to False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The constructor fixes the initial endpoint and credential policy before any call can be
        ''' made, so the order of its steps decides how later Url changes behave.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowed Url setter. The base Url is still unset at
            ' this point, so IsLocalFileSystemWebService receives Nothing and returns False, and
            ' the credential branch in the setter is skipped.
            Me.Url = My.MySettings.Default.eStockCard3_eStockCardOnlineActivation_Activation
            ' A settings value that is not an absolute URI makes New Uri inside the check throw,
            ' so a bad settings entry fails here in the constructor rather than on the first call.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through the shadowed property also sets the explicit flag to True. The
                ' next line must run after this one to mark the choice as automatic; with the two
                ' lines swapped, later moves away from localhost would keep default credentials
                ' switched on.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint counts as an explicit choice, so the Url setter never
                ' changes UseDefaultCredentials on this instance afterwards. For example, a
                ' settings URL on port 80 leaves credentials off, and a later switch to a
                ' localhost port 8080 URL does not switch them on.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that leaving a local endpoint can undo default credentials that
        ''' the constructor enabled. Callers holding a reference typed as the base class reach
        ''' MyBase.Url directly and bypass this logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold: the current URL is a localhost endpoint on port 1024
                ' or above, credentials were enabled by the constructor rather than by a caller,
                ' and the new value is not such an endpoint. From localhost port 8080 to a host on
                ' port 80, credentials are turned off; from localhost 8080 to localhost 9090 they
                ' stay on. AndAlso short-circuits, so a malformed new value only throws from New
                ' Uri when the first two tests pass, and then the URL is left unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly so that the explicit flag stays False. Going through
                    ' Me.UseDefaultCredentials would mark the change as a caller's choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The old URL has to be tested before this assignment replaces it, which is why
                ' the condition reads MyBase.Url rather than value for the first test.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that a caller made a choice. Any assignment,
        ''' even one that repeats the current value, marks the choice explicit for the rest of the
        ''' instance's life, and the Url setter then leaves credentials alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event belongs to one remote operation and is raised only from that
        ''' operation's private callback after an Async call ends, whether by reply, fault or
        ''' cancellation. The synchronous methods never raise these events. With no handler
        ''' attached, the finished result is dropped without being read.
        ''' </summary>
        Public Event GetCustomerRecordByProductSerialCompleted As GetCustomerRecordByProductSerialCompletedEventHandler
        
        Public Event GetCustomerRecordCompleted As GetCustomerRecordCompletedEventHandler
        
        Public Event InsertCustomerRecordCompleted As InsertCustomerRecordCompletedEventHandler
        
        Public Event InsertCustomerRecordByProductSerialCompleted As InsertCustomerRecordByProductSerialCompletedEventHandler
        
        Public Event GenerateActivationCodeNewCompleted As GenerateActivationCodeNewCompletedEventHandler
        
        Public Event GenerateActivationCodeCompleted As GenerateActivationCodeCompletedEventHandler
        
        Public Event UserAuthenticationCompleted As UserAuthenticationCompletedEventHandler
        
        Public Event IsValidWebCredentialCompleted As IsValidWebCredentialCompletedEventHandler
        
        Public Event IsValidProductSerialNumberCompleted As IsValidProductSerialNumberCompletedEventHandler
        
        Public Event IsValidProductSerialNumberAlreadyActivatedCompleted As IsValidProductSerialNumberAlreadyActivatedCompletedEventHandler
        
        Public Event IsValidProductSerialNumberByEmailCompleted As IsValidProductSerialNumberByEmailCompletedEventHandler
        
        Public Event GenerateModuleCodeCompleted As GenerateModuleCodeCompletedEventHandler
        
        Public Event GenerateModuleCodeUsingProductSerialNumberCompleted As GenerateModuleCodeUsingProductSerialNumberCompletedEventHandler
        
        Public Event GetMemberRecordCompleted As GetMemberRecordCompletedEventHandler
        
        Public Event SaveActivationCodeCompleted As SaveActivationCodeCompletedEventHandler
        
        Public Event SavePDAActivationCodeCompleted As SavePDAActivationCodeCompletedEventHandler
        
        Public Event SaveActivationCodeNewCompleted As SaveActivationCodeNewCompletedEventHandler
        
        Public Event IsvalidDeactivationCodeCompleted As IsvalidDeactivationCodeCompletedEventHandler
        
        Public Event DeActivationCompleted As DeActivationCompletedEventHandler
        
        Public Event GetOrderQtyCompleted As GetOrderQtyCompletedEventHandler
        
        Public Event IsEmailAlreadyRegisterCompleted As IsEmailAlreadyRegisterCompletedEventHandler
        
        Public Event GetActivatedActivationCodeCompleted As GetActivatedActivationCodeCompletedEventHandler
        
        Public Event GetInstalledCountCompleted As GetInstalledCountCompletedEventHandler
        
        Public Event SaveModuleCompleted As SaveModuleCompletedEventHandler
        
        Public Event PreGenProductSerialNumberCompleted As PreGenProductSerialNumberCompletedEventHandler
        
        Public Event GetPackageModuleByProductSerialCompleted As GetPackageModuleByProductSerialCompletedEventHandler
        
        Public Event EncryptOrderCodeCompleted As EncryptOrderCodeCompletedEventHandler
        
        Public Event DecryptOrderCodeCompleted As DecryptOrderCodeCompletedEventHandler
        
        Public Event EncryptMD5Completed As EncryptMD5CompletedEventHandler
        
        Public Event CallActivationCompleted As CallActivationCompletedEventHandler
        
        Public Event ActivationNewCompleted As ActivationNewCompletedEventHandler
        
        Public Event GetPurchasedSummaryCompleted As GetPurchasedSummaryCompletedEventHandler
        
        Public Event GetPurchasedSummaryNewCompleted As GetPurchasedSummaryNewCompletedEventHandler
        
        Public Event GetActivationRecordCompleted As GetActivationRecordCompletedEventHandler
        
        Public Event GetActivationRecordByProductIDCompleted As GetActivationRecordByProductIDCompletedEventHandler
        
        Public Event GenerateMobileActivationCodeCompleted As GenerateMobileActivationCodeCompletedEventHandler
        
        Public Event IsActivationCodeCorrectGenCompleted As IsActivationCodeCorrectGenCompletedEventHandler
        
        ''' <summary>
        ''' The four status-reporting operations return nothing, so their events are raised with a
        ''' plain AsyncCompletedEventArgs that carries Error, Cancelled and UserState but no Results
        ''' array.
        ''' </summary>
        Public Event InsertInstallStatusCompleted As InsertInstallStatusCompletedEventHandler
        
        Public Event UpdateInstallOrUninstallStatusCompleted As UpdateInstallOrUninstallStatusCompletedEventHandler
        
        Public Event UpdateUsageStatusCompleted As UpdateUsageStatusCompletedEventHandler
        
        Public Event UpdateExtendStatusCompleted As UpdateExtendStatusCompletedEventHandler
        
        ''' <summary>
        ''' Sends the serial string as the single wrapped request element and casts element 0 of the
        ''' reply array to CustomerTable. A SOAP fault or transport failure surfaces as an exception
        ''' thrown by Invoke, so callers get either a value or an exception, never an error code
        ''' from this method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCustomerRecordByProductSerial", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomerRecordByProductSerial(ByVal ProductSerialNumber As String) As CustomerTable
            ' The string passed to Invoke must equal this method's own name, because the base
            ' class looks up the SOAP metadata of the calling method by that name; renaming the
            ' method without this string breaks the call at run time.
            Dim results() As Object = Me.Invoke("GetCustomerRecordByProductSerial", New Object() {ProductSerialNumber})
            Return CType(results(0),CustomerTable)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so the Completed handler receives
        ''' Nothing in UserState and cannot tell overlapping calls of this operation apart.
        ''' </summary>
        Public Overloads Sub GetCustomerRecordByProductSerialAsync(ByVal ProductSerialNumber As String)
            Me.GetCustomerRecordByProductSerialAsync(ProductSerialNumber, Nothing)
        End Sub
        
        Public Overloads Sub GetCustomerRecordByProductSerialAsync(ByVal ProductSerialNumber As String, ByVal userState As Object)
            ' Binds the completion delegate on first use only. The base class calls it once the
            ' reply, a fault or a cancellation arrives, on the synchronization context that was
            ' current when InvokeAsync was called, such as the UI thread of a forms application.
            If (Me.GetCustomerRecordByProductSerialOperationCompleted Is Nothing) Then
                Me.GetCustomerRecordByProductSerialOperationCompleted = AddressOf Me.OnGetCustomerRecordByProductSerialOperationCompleted
            End If
            ' Returns at once without waiting. The argument array mirrors the synchronous call,
            ' and the result arrives only through the Completed event, never as a return value.
            Me.InvokeAsync("GetCustomerRecordByProductSerial", New Object() {ProductSerialNumber}, Me.GetCustomerRecordByProductSerialOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomerRecordByProductSerialOperationCompleted(ByVal arg As Object)
            ' Tests the event's implicit ...Event backing field, which is Nothing while no handler
            ' is attached. Skipping the raise then avoids building event args nobody would read.
            If (Not (Me.GetCustomerRecordByProductSerialCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync always handing this delegate an
                ' InvokeCompletedEventArgs. Results, Error, Cancelled and UserState are copied one
                ' to one into the operation's own event-args type, which exposes the reply to the
                ' handler.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustomerRecordByProductSerialCompleted(Me, New GetCustomerRecordByProductSerialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as the serial lookup but keyed by a LicenseID string, with the reply cast to
        ''' CustomerTable from element 0. Both lookups are separate remote operations with their own
        ''' SOAPAction, callback field and event.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCustomerRecord", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomerRecord(ByVal LicenseID As String) As CustomerTable
            Dim results() As Object = Me.Invoke("GetCustomerRecord", New Object() {LicenseID})
            Return CType(results(0),CustomerTable)
        End Function
        
        Public Overloads Sub GetCustomerRecordAsync(ByVal LicenseID As String)
            Me.GetCustomerRecordAsync(LicenseID, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is returned unchanged in the event args and is also the key that CancelAsync
        ''' uses to find this pending call, so a distinct object per call lets one call be cancelled
        ''' without touching the others.
        ''' </summary>
        Public Overloads Sub GetCustomerRecordAsync(ByVal LicenseID As String, ByVal userState As Object)
            If (Me.GetCustomerRecordOperationCompleted Is Nothing) Then
                Me.GetCustomerRecordOperationCompleted = AddressOf Me.OnGetCustomerRecordOperationCompleted
            End If
            Me.InvokeAsync("GetCustomerRecord", New Object() {LicenseID}, Me.GetCustomerRecordOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCustomerRecordOperationCompleted(ByVal arg As Object)
            ' Runs on the context captured when the call started; a handler that updates controls
            ' can rely on that only when the call was started from the UI thread.
            If (Not (Me.GetCustomerRecordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCustomerRecordCompleted(Me, New GetCustomerRecordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CompanyID is ByRef: its current value is sent in the request, and after the reply the
        ''' value the service sent back overwrites the caller's variable. The Integer function
        ''' result comes from element 0 and the new CompanyID from element 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertCustomerRecord", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertCustomerRecord(ByVal RequestCode As String, ByVal tCustomer As CustomerTable, ByRef CompanyID As Integer) As Integer
            Dim results() As Object = Me.Invoke("InsertCustomerRecord", New Object() {RequestCode, tCustomer, CompanyID})
            ' Index 1 is used because index 0 is reserved for the return value. For a reply array
            ' {1, 42}, the method returns 1 and sets CompanyID to 42. A Nothing element would turn
            ' into 0 through CType to Integer.
            CompanyID = CType(results(1),Integer)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The Async forms take CompanyID by value, so the caller's variable is never updated. The
        ''' returned CompanyID is only present inside the Results array handed to the Completed
        ''' event args.
        ''' </summary>
        Public Overloads Sub InsertCustomerRecordAsync(ByVal RequestCode As String, ByVal tCustomer As CustomerTable, ByVal CompanyID As Integer)
            Me.InsertCustomerRecordAsync(RequestCode, tCustomer, CompanyID, Nothing)
        End Sub
        
        Public Overloads Sub InsertCustomerRecordAsync(ByVal RequestCode As String, ByVal tCustomer As CustomerTable, ByVal CompanyID As Integer, ByVal userState As Object)
            If (Me.InsertCustomerRecordOperationCompleted Is Nothing) Then
                Me.InsertCustomerRecordOperationCompleted = AddressOf Me.OnInsertCustomerRecordOperationCompleted
            End If
            ' CompanyID is boxed into the argument array here; changing the caller's variable
            ' after this call starts has no effect on the request.
            Me.InvokeAsync("InsertCustomerRecord", New Object() {RequestCode, tCustomer, CompanyID}, Me.InsertCustomerRecordOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertCustomerRecordOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertCustomerRecordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results from the base class keep the same layout as the synchronous reply:
                ' return value first, then the updated CompanyID.
                RaiseEvent InsertCustomerRecordCompleted(Me, New InsertCustomerRecordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a product serial and the current CompanyID. As with InsertCustomerRecord, element
        ''' 0 is the Integer result and element 1 replaces the caller's CompanyID, so the variable
        ''' passed in changes even when the caller ignores the return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertCustomerRecordByProductSerial", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertCustomerRecordByProductSerial(ByVal ProductSerial As String, ByRef CompanyID As Integer) As Integer
            Dim results() As Object = Me.Invoke("InsertCustomerRecordByProductSerial", New Object() {ProductSerial, CompanyID})
            ' If the service sends back the same number, CompanyID keeps its value; the copy
            ' happens on every successful call either way.
            CompanyID = CType(results(1),Integer)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub InsertCustomerRecordByProductSerialAsync(ByVal ProductSerial As String, ByVal CompanyID As Integer)
            Me.InsertCustomerRecordByProductSerialAsync(ProductSerial, CompanyID, Nothing)
        End Sub
        
        ''' <summary>
        ''' CompanyID travels by value in the async form; read the service's updated value from the
        ''' Completed event's results instead of the variable passed here.
        ''' </summary>
        Public Overloads Sub InsertCustomerRecordByProductSerialAsync(ByVal ProductSerial As String, ByVal CompanyID As Integer, ByVal userState As Object)
            If (Me.InsertCustomerRecordByProductSerialOperationCompleted Is Nothing) Then
                Me.InsertCustomerRecordByProductSerialOperationCompleted = AddressOf Me.OnInsertCustomerRecordByProductSerialOperationCompleted
            End If
            Me.InvokeAsync("InsertCustomerRecordByProductSerial", New Object() {ProductSerial, CompanyID}, Me.InsertCustomerRecordByProductSerialOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertCustomerRecordByProductSerialOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertCustomerRecordByProductSerialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InsertCustomerRecordByProductSerialCompleted(Me, New InsertCustomerRecordByProductSerialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends LicenseType, RequestCode, ModuleCode and PackageCode in that order. The order
        ''' inside the Object array must match the method's parameter list, because Invoke pairs
        ''' values with the parameters by position when it serializes the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GenerateActivationCodeNew", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenerateActivationCodeNew(ByVal LicenseType As String, ByVal RequestCode As String, ByVal ModuleCode As String, ByVal PackageCode As String) As String
            ' Element 0 is cast to String; a Nothing reply element stays Nothing, so callers
            ' should not assume a non-empty code comes back.
            Dim results() As Object = Me.Invoke("GenerateActivationCodeNew", New Object() {LicenseType, RequestCode, ModuleCode, PackageCode})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GenerateActivationCodeNewAsync(ByVal LicenseType As String, ByVal RequestCode As String, ByVal ModuleCode As String, ByVal PackageCode As String)
            Me.GenerateActivationCodeNewAsync(LicenseType, RequestCode, ModuleCode, PackageCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Four string arguments plus userState; any of them may be Nothing and is then serialized
        ''' as the service expects an absent or nil element, with no check on this side.
        ''' </summary>
        Public Overloads Sub GenerateActivationCodeNewAsync(ByVal LicenseType As String, ByVal RequestCode As String, ByVal ModuleCode As String, ByVal PackageCode As String, ByVal userState As Object)
            If (Me.GenerateActivationCodeNewOperationCompleted Is Nothing) Then
                Me.GenerateActivationCodeNewOperationCompleted = AddressOf Me.OnGenerateActivationCodeNewOperationCompleted
            End If
            Me.InvokeAsync("GenerateActivationCodeNew", New Object() {LicenseType, RequestCode, ModuleCode, PackageCode}, Me.GenerateActivationCodeNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenerateActivationCodeNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenerateActivationCodeNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GenerateActivationCodeNewCompleted(Me, New GenerateActivationCodeNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three-argument sibling of GenerateActivationCodeNew without PackageCode. The two are
        ''' separate remote operations, and changing one never changes which operation the other
        ''' calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GenerateActivationCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenerateActivationCode(ByVal LicenseType As String, ByVal RequestCode As String, ByVal ModuleCode As String) As String
            Dim results() As Object = Me.Invoke("GenerateActivationCode", New Object() {LicenseType, RequestCode, ModuleCode})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GenerateActivationCodeAsync(ByVal LicenseType As String, ByVal RequestCode As String, ByVal ModuleCode As String)
            Me.GenerateActivationCodeAsync(LicenseType, RequestCode, ModuleCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the same three-value request as the blocking form; the generated code arrives in
        ''' the Completed event's results rather than as a return value.
        ''' </summary>
        Public Overloads Sub GenerateActivationCodeAsync(ByVal LicenseType As String, ByVal RequestCode As String, ByVal ModuleCode As String, ByVal userState As Object)
            If (Me.GenerateActivationCodeOperationCompleted Is Nothing) Then
                Me.GenerateActivationCodeOperationCompleted = AddressOf Me.OnGenerateActivationCodeOperationCompleted
            End If
            Me.InvokeAsync("GenerateActivationCode", New Object() {LicenseType, RequestCode, ModuleCode}, Me.GenerateActivationCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenerateActivationCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenerateActivationCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GenerateActivationCodeCompleted(Me, New GenerateActivationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the Integer from element 0 without interpreting it; what each value means is
        ''' decided by the service. Email, Password and OrderCode are sent as given, with no
        ''' processing in this method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UserAuthentication", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserAuthentication(ByVal Email As String, ByVal Password As String, ByVal OrderCode As String) As Integer
            Dim results() As Object = Me.Invoke("UserAuthentication", New Object() {Email, Password, OrderCode})
            ' A Nothing in element 0 would become 0 through CType to Integer, so a 0 here does not
            ' by itself show that the service sent 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub UserAuthenticationAsync(ByVal Email As String, ByVal Password As String, ByVal OrderCode As String)
            Me.UserAuthenticationAsync(Email, Password, OrderCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is the only way the handler can relate this completion back to the login
        ''' attempt that started it when several are in flight.
        ''' </summary>
        Public Overloads Sub UserAuthenticationAsync(ByVal Email As String, ByVal Password As String, ByVal OrderCode As String, ByVal userState As Object)
            If (Me.UserAuthenticationOperationCompleted Is Nothing) Then
                Me.UserAuthenticationOperationCompleted = AddressOf Me.OnUserAuthenticationOperationCompleted
            End If
            Me.InvokeAsync("UserAuthentication", New Object() {Email, Password, OrderCode}, Me.UserAuthenticationOperationCompleted, userState)
        End Sub
        
        Private Sub OnUserAuthenticationOperationCompleted(ByVal arg As Object)
            If (Not (Me.UserAuthenticationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UserAuthenticationCompleted(Me, New UserAuthenticationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two-value credential check returning the service's Integer from element 0. It differs
        ''' from UserAuthentication only by the missing OrderCode and by calling a separate remote
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsValidWebCredential", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsValidWebCredential(ByVal Email As String, ByVal Password As String) As Integer
            Dim results() As Object = Me.Invoke("IsValidWebCredential", New Object() {Email, Password})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub IsValidWebCredentialAsync(ByVal Email As String, ByVal Password As String)
            Me.IsValidWebCredentialAsync(Email, Password, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own callback field, so a pending UserAuthentication call and a pending
        ''' IsValidWebCredential call report through different events.
        ''' </summary>
        Public Overloads Sub IsValidWebCredentialAsync(ByVal Email As String, ByVal Password As String, ByVal userState As Object)
            If (Me.IsValidWebCredentialOperationCompleted Is Nothing) Then
                Me.IsValidWebCredentialOperationCompleted = AddressOf Me.OnIsValidWebCredentialOperationCompleted
            End If
            Me.InvokeAsync("IsValidWebCredential", New Object() {Email, Password}, Me.IsValidWebCredentialOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsValidWebCredentialOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsValidWebCredentialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsValidWebCredentialCompleted(Me, New IsValidWebCredentialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the service's answer as a String, not a Boolean; callers must compare the text
        ''' themselves, and the meaning of each value is fixed by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsValidProductSerialNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsValidProductSerialNumber(ByVal ProductSerial As String) As String
            Dim results() As Object = Me.Invoke("IsValidProductSerialNumber", New Object() {ProductSerial})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub IsValidProductSerialNumberAsync(ByVal ProductSerial As String)
            Me.IsValidProductSerialNumberAsync(ProductSerial, Nothing)
        End Sub
        
        ''' <summary>
        ''' The result arrives as a String in the Completed event, the same value the blocking form
        ''' would return.
        ''' </summary>
        Public Overloads Sub IsValidProductSerialNumberAsync(ByVal ProductSerial As String, ByVal userState As Object)
            If (Me.IsValidProductSerialNumberOperationCompleted Is Nothing) Then
                Me.IsValidProductSerialNumberOperationCompleted = AddressOf Me.OnIsValidProductSerialNumberOperationCompleted
            End If
            Me.InvokeAsync("IsValidProductSerialNumber", New Object() {ProductSerial}, Me.IsValidProductSerialNumberOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsValidProductSerialNumberOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsValidProductSerialNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsValidProductSerialNumberCompleted(Me, New IsValidProductSerialNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-serial check that returns a String from element 0; it calls a remote operation
        ''' separate from IsValidProductSerialNumber even though both take the same argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsValidProductSerialNumberAlreadyActivated", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsValidProductSerialNumberAlreadyActivated(ByVal ProductSerial As String) As String
            Dim results() As Object = Me.Invoke("IsValidProductSerialNumberAlreadyActivated", New Object() {ProductSerial})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub IsValidProductSerialNumberAlreadyActivatedAsync(ByVal ProductSerial As String)
            Me.IsValidProductSerialNumberAlreadyActivatedAsync(ProductSerial, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without waiting; a second call with the same userState before the first
        ''' completes makes the two indistinguishable in the handler.
        ''' </summary>
        Public Overloads Sub IsValidProductSerialNumberAlreadyActivatedAsync(ByVal ProductSerial As String, ByVal userState As Object)
            If (Me.IsValidProductSerialNumberAlreadyActivatedOperationCompleted Is Nothing) Then
                Me.IsValidProductSerialNumberAlreadyActivatedOperationCompleted = AddressOf Me.OnIsValidProductSerialNumberAlreadyActivatedOperationCompleted
            End If
            Me.InvokeAsync("IsValidProductSerialNumberAlreadyActivated", New Object() {ProductSerial}, Me.IsValidProductSerialNumberAlreadyActivatedOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsValidProductSerialNumberAlreadyActivatedOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsValidProductSerialNumberAlreadyActivatedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsValidProductSerialNumberAlreadyActivatedCompleted(Me, New IsValidProductSerialNumberAlreadyActivatedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends ProductSerial and Email in that order and returns the service's String answer.
        ''' Swapping the two arguments would still compile, since both are strings, but the service
        ''' would read them in the wrong roles.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsValidProductSerialNumberByEmail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsValidProductSerialNumberByEmail(ByVal ProductSerial As String, ByVal Email As String) As String
            Dim results() As Object = Me.Invoke("IsValidProductSerialNumberByEmail", New Object() {ProductSerial, Email})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub IsValidProductSerialNumberByEmailAsync(ByVal ProductSerial As String, ByVal Email As String)
            Me.IsValidProductSerialNumberByEmailAsync(ProductSerial, Email, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps the ProductSerial-then-Email order of the blocking form; the argument array is
        ''' what Invoke pairs with the method's parameters.
        ''' </summary>
        Public Overloads Sub IsValidProductSerialNumberByEmailAsync(ByVal ProductSerial As String, ByVal Email As String, ByVal userState As Object)
            If (Me.IsValidProductSerialNumberByEmailOperationCompleted Is Nothing) Then
                Me.IsValidProductSerialNumberByEmailOperationCompleted = AddressOf Me.OnIsValidProductSerialNumberByEmailOperationCompleted
            End If
            Me.InvokeAsync("IsValidProductSerialNumberByEmail", New Object() {ProductSerial, Email}, Me.IsValidProductSerialNumberByEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsValidProductSerialNumberByEmailOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsValidProductSerialNumberByEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsValidProductSerialNumberByEmailCompleted(Me, New IsValidProductSerialNumberByEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one OrderID string and returns the String in element 0. All work happens on the
        ''' service; this method only serializes the value and casts the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GenerateModuleCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenerateModuleCode(ByVal OrderID As String) As String
            Dim results() As Object = Me.Invoke("GenerateModuleCode", New Object() {OrderID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GenerateModuleCodeAsync(ByVal OrderID As String)
            Me.GenerateModuleCodeAsync(OrderID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds this operation's own completion delegate on first use; the handler reads the
        ''' module code from the event's results.
        ''' </summary>
        Public Overloads Sub GenerateModuleCodeAsync(ByVal OrderID As String, ByVal userState As Object)
            If (Me.GenerateModuleCodeOperationCompleted Is Nothing) Then
                Me.GenerateModuleCodeOperationCompleted = AddressOf Me.OnGenerateModuleCodeOperationCompleted
            End If
            Me.InvokeAsync("GenerateModuleCode", New Object() {OrderID}, Me.GenerateModuleCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenerateModuleCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenerateModuleCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GenerateModuleCodeCompleted(Me, New GenerateModuleCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same reply shape as GenerateModuleCode, but keyed by a product serial number rather than
        ''' an order identifier, and sent to a separate remote operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GenerateModuleCodeUsingProductSerialNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenerateModuleCodeUsingProductSerialNumber(ByVal ProductSerialNumber As String) As String
            Dim results() As Object = Me.Invoke("GenerateModuleCodeUsingProductSerialNumber", New Object() {ProductSerialNumber})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GenerateModuleCodeUsingProductSerialNumberAsync(ByVal ProductSerialNumber As String)
            Me.GenerateModuleCodeUsingProductSerialNumberAsync(ProductSerialNumber, Nothing)
        End Sub
        
        ''' <summary>
        ''' The serial number is the only request value; the call returns before the reply arrives.
        ''' </summary>
        Public Overloads Sub GenerateModuleCodeUsingProductSerialNumberAsync(ByVal ProductSerialNumber As String, ByVal userState As Object)
            If (Me.GenerateModuleCodeUsingProductSerialNumberOperationCompleted Is Nothing) Then
                Me.GenerateModuleCodeUsingProductSerialNumberOperationCompleted = AddressOf Me.OnGenerateModuleCodeUsingProductSerialNumberOperationCompleted
            End If
            Me.InvokeAsync("GenerateModuleCodeUsingProductSerialNumber", New Object() {ProductSerialNumber}, Me.GenerateModuleCodeUsingProductSerialNumberOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenerateModuleCodeUsingProductSerialNumberOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenerateModuleCodeUsingProductSerialNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GenerateModuleCodeUsingProductSerialNumberCompleted(Me, New GenerateModuleCodeUsingProductSerialNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends Email and Password and casts element 0 to CustomerTable, the same reply type as
        ''' the two customer lookups, so callers can handle all three results alike.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetMemberRecord", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMemberRecord(ByVal Email As String, ByVal Password As String) As CustomerTable
            Dim results() As Object = Me.Invoke("GetMemberRecord", New Object() {Email, Password})
            Return CType(results(0),CustomerTable)
        End Function
        
        Public Overloads Sub GetMemberRecordAsync(ByVal Email As String, ByVal Password As String)
            Me.GetMemberRecordAsync(Email, Password, Nothing)
        End Sub
        
        ''' <summary>
        ''' Credential-based lookup started without waiting; the customer record arrives through
        ''' GetMemberRecordCompleted.
        ''' </summary>
        Public Overloads Sub GetMemberRecordAsync(ByVal Email As String, ByVal Password As String, ByVal userState As Object)
            If (Me.GetMemberRecordOperationCompleted Is Nothing) Then
                Me.GetMemberRecordOperationCompleted = AddressOf Me.OnGetMemberRecordOperationCompleted
            End If
            Me.InvokeAsync("GetMemberRecord", New Object() {Email, Password}, Me.GetMemberRecordOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMemberRecordOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMemberRecordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMemberRecordCompleted(Me, New GetMemberRecordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two ByRef parameters come back: element 1 replaces RequestCode and element 2 replaces
        ''' LicenseID, in the order the ByRef parameters are declared and not by their position in
        ''' the list. For a reply {0, "R2", 7}, the method returns 0, RequestCode becomes "R2" and
        ''' LicenseID becomes 7.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveActivationCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveActivationCode(ByVal ActivationCode As String, ByRef RequestCode As String, ByVal OrderCode As String, ByVal CompanyID As Integer, ByRef LicenseID As Integer) As Integer
            Dim results() As Object = Me.Invoke("SaveActivationCode", New Object() {ActivationCode, RequestCode, OrderCode, CompanyID, LicenseID})
            ' The copy-back order must match the service's output order; reading element 2 into
            ' RequestCode would raise an invalid cast from Integer to String only when conversion
            ' fails, and would otherwise silently mix up the values.
            RequestCode = CType(results(1),String)
            LicenseID = CType(results(2),Integer)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Every parameter, including RequestCode and LicenseID, is taken by value here, so the
        ''' caller's variables stay as they were; the updated values are only in the Completed
        ''' event's results.
        ''' </summary>
        Public Overloads Sub SaveActivationCodeAsync(ByVal ActivationCode As String, ByVal RequestCode As String, ByVal OrderCode As String, ByVal CompanyID As Integer, ByVal LicenseID As Integer)
            Me.SaveActivationCodeAsync(ActivationCode, RequestCode, OrderCode, CompanyID, LicenseID, Nothing)
        End Sub
        
        Public Overloads Sub SaveActivationCodeAsync(ByVal ActivationCode As String, ByVal RequestCode As String, ByVal OrderCode As String, ByVal CompanyID As Integer, ByVal LicenseID As Integer, ByVal userState As Object)
            If (Me.SaveActivationCodeOperationCompleted Is Nothing) Then
                Me.SaveActivationCodeOperationCompleted = AddressOf Me.OnSaveActivationCodeOperationCompleted
            End If
            ' Five values are sent in declaration order, the same order as the blocking form's
            ' request array.
            Me.InvokeAsync("SaveActivationCode", New Object() {ActivationCode, RequestCode, OrderCode, CompanyID, LicenseID}, Me.SaveActivationCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveActivationCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveActivationCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveActivationCodeCompleted(Me, New SaveActivationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same five-value shape and copy-back as SaveActivationCode, with ProductSerialNumber in
        ''' the third position instead of OrderCode: element 0 is the Integer result, element 1 the
        ''' new RequestCode, element 2 the new LicenseID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SavePDAActivationCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SavePDAActivationCode(ByVal ActivationCode As String, ByRef RequestCode As String, ByVal ProductSerialNumber As String, ByVal CompanyID As Integer, ByRef LicenseID As Integer) As Integer
            Dim results() As Object = Me.Invoke("SavePDAActivationCode", New Object() {ActivationCode, RequestCode, ProductSerialNumber, CompanyID, LicenseID})
            ' Both ByRef values are overwritten on every successful call, so callers that need the
            ' old RequestCode must keep a copy before calling.
            RequestCode = CType(results(1),String)
            LicenseID = CType(results(2),Integer)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SavePDAActivationCodeAsync(ByVal ActivationCode As String, ByVal RequestCode As String, ByVal ProductSerialNumber As String, ByVal CompanyID As Integer, ByVal LicenseID As Integer)
            Me.SavePDAActivationCodeAsync(ActivationCode, RequestCode, ProductSerialNumber, CompanyID, LicenseID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async form cannot update RequestCode or LicenseID in place; both arrive only inside
        ''' the event's results.
        ''' </summary>
        Public Overloads Sub SavePDAActivationCodeAsync(ByVal ActivationCode As String, ByVal RequestCode As String, ByVal ProductSerialNumber As String, ByVal CompanyID As Integer, ByVal LicenseID As Integer, ByVal userState As Object)
            If (Me.SavePDAActivationCodeOperationCompleted Is Nothing) Then
                Me.SavePDAActivationCodeOperationCompleted = AddressOf Me.OnSavePDAActivationCodeOperationCompleted
            End If
            Me.InvokeAsync("SavePDAActivationCode", New Object() {ActivationCode, RequestCode, ProductSerialNumber, CompanyID, LicenseID}, Me.SavePDAActivationCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnSavePDAActivationCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.SavePDAActivationCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SavePDAActivationCodeCompleted(Me, New SavePDAActivationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identical parameter list and result layout to SavePDAActivationCode, but it calls a
        ''' separate remote operation; which one to call is the caller's decision, not made here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveActivationCodeNew", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveActivationCodeNew(ByVal ActivationCode As String, ByRef RequestCode As String, ByVal ProductSerialNumber As String, ByVal CompanyID As Integer, ByRef LicenseID As Integer) As Integer
            Dim results() As Object = Me.Invoke("SaveActivationCodeNew", New Object() {ActivationCode, RequestCode, ProductSerialNumber, CompanyID, LicenseID})
            ' RequestCode from element 1 and LicenseID from element 2 replace the caller's values
            ' after a successful reply.
            RequestCode = CType(results(1),String)
            LicenseID = CType(results(2),Integer)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveActivationCodeNewAsync(ByVal ActivationCode As String, ByVal RequestCode As String, ByVal ProductSerialNumber As String, ByVal CompanyID As Integer, ByVal LicenseID As Integer)
            Me.SaveActivationCodeNewAsync(ActivationCode, RequestCode, ProductSerialNumber, CompanyID, LicenseID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Passes the five values by value and returns at once; the saved identifiers come back
        ''' through SaveActivationCodeNewCompleted.
        ''' </summary>
        Public Overloads Sub SaveActivationCodeNewAsync(ByVal ActivationCode As String, ByVal RequestCode As String, ByVal ProductSerialNumber As String, ByVal CompanyID As Integer, ByVal LicenseID As Integer, ByVal userState As Object)
            If (Me.SaveActivationCodeNewOperationCompleted Is Nothing) Then
                Me.SaveActivationCodeNewOperationCompleted = AddressOf Me.OnSaveActivationCodeNewOperationCompleted
            End If
            Me.InvokeAsync("SaveActivationCodeNew", New Object() {ActivationCode, RequestCode, ProductSerialNumber, CompanyID, LicenseID}, Me.SaveActivationCodeNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveActivationCodeNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveActivationCodeNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveActivationCodeNewCompleted(Me, New SaveActivationCodeNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The lowercase v in the name is part of the contract: the Invoke string must match this
        ''' method name exactly, and the SOAPAction in the attribute must match the service's
        ''' operation name. Returns the service's Integer from element 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsvalidDeactivationCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsvalidDeactivationCode(ByVal UnInstallCode As String) As Integer
            Dim results() As Object = Me.Invoke("IsvalidDeactivationCode", New Object() {UnInstallCode})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub IsvalidDeactivationCodeAsync(ByVal UnInstallCode As String)
            Me.IsvalidDeactivationCodeAsync(UnInstallCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the single uninstall code; the handler gets the Integer result through the event's
        ''' results.
        ''' </summary>
        Public Overloads Sub IsvalidDeactivationCodeAsync(ByVal UnInstallCode As String, ByVal userState As Object)
            If (Me.IsvalidDeactivationCodeOperationCompleted Is Nothing) Then
                Me.IsvalidDeactivationCodeOperationCompleted = AddressOf Me.OnIsvalidDeactivationCodeOperationCompleted
            End If
            Me.InvokeAsync("IsvalidDeactivationCode", New Object() {UnInstallCode}, Me.IsvalidDeactivationCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsvalidDeactivationCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsvalidDeactivationCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsvalidDeactivationCodeCompleted(Me, New IsvalidDeactivationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the same uninstall code as the validity check but calls a different operation;
        ''' nothing in this method requires the check to run first, so any ordering between the two
        ''' is up to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DeActivation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeActivation(ByVal UnInstallCode As String) As Integer
            Dim results() As Object = Me.Invoke("DeActivation", New Object() {UnInstallCode})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub DeActivationAsync(ByVal UnInstallCode As String)
            Me.DeActivationAsync(UnInstallCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the deactivation without waiting; a failed call is reported through the event's
        ''' Error rather than by an exception at this point.
        ''' </summary>
        Public Overloads Sub DeActivationAsync(ByVal UnInstallCode As String, ByVal userState As Object)
            If (Me.DeActivationOperationCompleted Is Nothing) Then
                Me.DeActivationOperationCompleted = AddressOf Me.OnDeActivationOperationCompleted
            End If
            Me.InvokeAsync("DeActivation", New Object() {UnInstallCode}, Me.DeActivationOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeActivationOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeActivationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeActivationCompleted(Me, New DeActivationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an order code and returns the Integer from element 0; a Nothing element would read
        ''' as 0 after the cast.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetOrderQty", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrderQty(ByVal OrderCode As String) As Integer
            Dim results() As Object = Me.Invoke("GetOrderQty", New Object() {OrderCode})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetOrderQtyAsync(ByVal OrderCode As String)
            Me.GetOrderQtyAsync(OrderCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The quantity arrives in the Completed event, the same Integer the blocking form would
        ''' return.
        ''' </summary>
        Public Overloads Sub GetOrderQtyAsync(ByVal OrderCode As String, ByVal userState As Object)
            If (Me.GetOrderQtyOperationCompleted Is Nothing) Then
                Me.GetOrderQtyOperationCompleted = AddressOf Me.OnGetOrderQtyOperationCompleted
            End If
            Me.InvokeAsync("GetOrderQty", New Object() {OrderCode}, Me.GetOrderQtyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrderQtyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOrderQtyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetOrderQtyCompleted(Me, New GetOrderQtyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a String rather than a Boolean; callers compare the text, whose values are
        ''' defined by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsEmailAlreadyRegister", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsEmailAlreadyRegister(ByVal Email As String) As String
            Dim results() As Object = Me.Invoke("IsEmailAlreadyRegister", New Object() {Email})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub IsEmailAlreadyRegisterAsync(ByVal Email As String)
            Me.IsEmailAlreadyRegisterAsync(Email, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the email check without waiting; the handler reads the String answer from the
        ''' event.
        ''' </summary>
        Public Overloads Sub IsEmailAlreadyRegisterAsync(ByVal Email As String, ByVal userState As Object)
            If (Me.IsEmailAlreadyRegisterOperationCompleted Is Nothing) Then
                Me.IsEmailAlreadyRegisterOperationCompleted = AddressOf Me.OnIsEmailAlreadyRegisterOperationCompleted
            End If
            Me.InvokeAsync("IsEmailAlreadyRegister", New Object() {Email}, Me.IsEmailAlreadyRegisterOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsEmailAlreadyRegisterOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsEmailAlreadyRegisterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsEmailAlreadyRegisterCompleted(Me, New IsEmailAlreadyRegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends machineid1, machineid2 and ProductSerial in that order and returns the String in
        ''' element 0. All three are strings, so swapping them compiles but sends them in the wrong
        ''' roles.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetActivatedActivationCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActivatedActivationCode(ByVal machineid1 As String, ByVal machineid2 As String, ByVal ProductSerial As String) As String
            Dim results() As Object = Me.Invoke("GetActivatedActivationCode", New Object() {machineid1, machineid2, ProductSerial})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetActivatedActivationCodeAsync(ByVal machineid1 As String, ByVal machineid2 As String, ByVal ProductSerial As String)
            Me.GetActivatedActivationCodeAsync(machineid1, machineid2, ProductSerial, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps the same three-value order as the blocking form when building the request array.
        ''' </summary>
        Public Overloads Sub GetActivatedActivationCodeAsync(ByVal machineid1 As String, ByVal machineid2 As String, ByVal ProductSerial As String, ByVal userState As Object)
            If (Me.GetActivatedActivationCodeOperationCompleted Is Nothing) Then
                Me.GetActivatedActivationCodeOperationCompleted = AddressOf Me.OnGetActivatedActivationCodeOperationCompleted
            End If
            Me.InvokeAsync("GetActivatedActivationCode", New Object() {machineid1, machineid2, ProductSerial}, Me.GetActivatedActivationCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetActivatedActivationCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetActivatedActivationCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetActivatedActivationCodeCompleted(Me, New GetActivatedActivationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an order code and returns the service's Integer count from element 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetInstalledCount", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInstalledCount(ByVal OrderCode As String) As Integer
            Dim results() As Object = Me.Invoke("GetInstalledCount", New Object() {OrderCode})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetInstalledCountAsync(ByVal OrderCode As String)
            Me.GetInstalledCountAsync(OrderCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The count reaches the handler through GetInstalledCountCompleted; no count is cached on
        ''' this instance.
        ''' </summary>
        Public Overloads Sub GetInstalledCountAsync(ByVal OrderCode As String, ByVal userState As Object)
            If (Me.GetInstalledCountOperationCompleted Is Nothing) Then
                Me.GetInstalledCountOperationCompleted = AddressOf Me.OnGetInstalledCountOperationCompleted
            End If
            Me.InvokeAsync("GetInstalledCount", New Object() {OrderCode}, Me.GetInstalledCountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInstalledCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInstalledCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInstalledCountCompleted(Me, New GetInstalledCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends PackageCode then OrderCode and returns the Integer from element 0; the order
        ''' matters because both are strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SaveModule", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveModule(ByVal PackageCode As String, ByVal OrderCode As String) As Integer
            Dim results() As Object = Me.Invoke("SaveModule", New Object() {PackageCode, OrderCode})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SaveModuleAsync(ByVal PackageCode As String, ByVal OrderCode As String)
            Me.SaveModuleAsync(PackageCode, OrderCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same two-value request as the blocking form, started without waiting.
        ''' </summary>
        Public Overloads Sub SaveModuleAsync(ByVal PackageCode As String, ByVal OrderCode As String, ByVal userState As Object)
            If (Me.SaveModuleOperationCompleted Is Nothing) Then
                Me.SaveModuleOperationCompleted = AddressOf Me.OnSaveModuleOperationCompleted
            End If
            Me.InvokeAsync("SaveModule", New Object() {PackageCode, OrderCode}, Me.SaveModuleOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveModuleOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveModuleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveModuleCompleted(Me, New SaveModuleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an order code and returns the Integer from element 0; whatever serial numbers
        ''' result are kept by the service, not returned here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PreGenProductSerialNumber", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PreGenProductSerialNumber(ByVal OrderCode As String) As Integer
            Dim results() As Object = Me.Invoke("PreGenProductSerialNumber", New Object() {OrderCode})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub PreGenProductSerialNumberAsync(ByVal OrderCode As String)
            Me.PreGenProductSerialNumberAsync(OrderCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request without waiting; only the Integer result comes back through the
        ''' event.
        ''' </summary>
        Public Overloads Sub PreGenProductSerialNumberAsync(ByVal OrderCode As String, ByVal userState As Object)
            If (Me.PreGenProductSerialNumberOperationCompleted Is Nothing) Then
                Me.PreGenProductSerialNumberOperationCompleted = AddressOf Me.OnPreGenProductSerialNumberOperationCompleted
            End If
            Me.InvokeAsync("PreGenProductSerialNumber", New Object() {OrderCode}, Me.PreGenProductSerialNumberOperationCompleted, userState)
        End Sub
        
        Private Sub OnPreGenProductSerialNumberOperationCompleted(ByVal arg As Object)
            If (Not (Me.PreGenProductSerialNumberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PreGenProductSerialNumberCompleted(Me, New PreGenProductSerialNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one serial and returns the String in element 0 as received, with no parsing on
        ''' this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPackageModuleByProductSerial", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPackageModuleByProductSerial(ByVal ProductSerial As String) As String
            Dim results() As Object = Me.Invoke("GetPackageModuleByProductSerial", New Object() {ProductSerial})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetPackageModuleByProductSerialAsync(ByVal ProductSerial As String)
            Me.GetPackageModuleByProductSerialAsync(ProductSerial, Nothing)
        End Sub
        
        ''' <summary>
        ''' The package and module string reaches the handler through the event's results.
        ''' </summary>
        Public Overloads Sub GetPackageModuleByProductSerialAsync(ByVal ProductSerial As String, ByVal userState As Object)
            If (Me.GetPackageModuleByProductSerialOperationCompleted Is Nothing) Then
                Me.GetPackageModuleByProductSerialOperationCompleted = AddressOf Me.OnGetPackageModuleByProductSerialOperationCompleted
            End If
            Me.InvokeAsync("GetPackageModuleByProductSerial", New Object() {ProductSerial}, Me.GetPackageModuleByProductSerialOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPackageModuleByProductSerialOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPackageModuleByProductSerialCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPackageModuleByProductSerialCompleted(Me, New GetPackageModuleByProductSerialCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Encoding is done by the service, not locally: each call is a network round trip, and the
        ''' result is the String in element 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/EncryptOrderCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EncryptOrderCode(ByVal OrderCode As String) As String
            Dim results() As Object = Me.Invoke("EncryptOrderCode", New Object() {OrderCode})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub EncryptOrderCodeAsync(ByVal OrderCode As String)
            Me.EncryptOrderCodeAsync(OrderCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the remote encoding without waiting; a transport failure shows up as the event's
        ''' Error.
        ''' </summary>
        Public Overloads Sub EncryptOrderCodeAsync(ByVal OrderCode As String, ByVal userState As Object)
            If (Me.EncryptOrderCodeOperationCompleted Is Nothing) Then
                Me.EncryptOrderCodeOperationCompleted = AddressOf Me.OnEncryptOrderCodeOperationCompleted
            End If
            Me.InvokeAsync("EncryptOrderCode", New Object() {OrderCode}, Me.EncryptOrderCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnEncryptOrderCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.EncryptOrderCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EncryptOrderCodeCompleted(Me, New EncryptOrderCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reverse operation of EncryptOrderCode, also done by the service; the returned String is
        ''' passed back exactly as received.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DecryptOrderCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DecryptOrderCode(ByVal OrderCode As String) As String
            Dim results() As Object = Me.Invoke("DecryptOrderCode", New Object() {OrderCode})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub DecryptOrderCodeAsync(ByVal OrderCode As String)
            Me.DecryptOrderCodeAsync(OrderCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the encoded order code and returns at once; the decoded value arrives through
        ''' DecryptOrderCodeCompleted.
        ''' </summary>
        Public Overloads Sub DecryptOrderCodeAsync(ByVal OrderCode As String, ByVal userState As Object)
            If (Me.DecryptOrderCodeOperationCompleted Is Nothing) Then
                Me.DecryptOrderCodeOperationCompleted = AddressOf Me.OnDecryptOrderCodeOperationCompleted
            End If
            Me.InvokeAsync("DecryptOrderCode", New Object() {OrderCode}, Me.DecryptOrderCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnDecryptOrderCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.DecryptOrderCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DecryptOrderCodeCompleted(Me, New DecryptOrderCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the text to the service and returns its String reply; no hashing takes place in
        ''' this process, so it fails whenever the service is unreachable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/EncryptMD5", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EncryptMD5(ByVal str As String) As String
            Dim results() As Object = Me.Invoke("EncryptMD5", New Object() {str})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub EncryptMD5Async(ByVal str As String)
            Me.EncryptMD5Async(str, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same single-value request as the blocking form, reported through EncryptMD5Completed.
        ''' </summary>
        Public Overloads Sub EncryptMD5Async(ByVal str As String, ByVal userState As Object)
            If (Me.EncryptMD5OperationCompleted Is Nothing) Then
                Me.EncryptMD5OperationCompleted = AddressOf Me.OnEncryptMD5OperationCompleted
            End If
            Me.InvokeAsync("EncryptMD5", New Object() {str}, Me.EncryptMD5OperationCompleted, userState)
        End Sub
        
        Private Sub OnEncryptMD5OperationCompleted(ByVal arg As Object)
            If (Not (Me.EncryptMD5CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EncryptMD5Completed(Me, New EncryptMD5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The wire names differ from the method name: the attribute maps the request to the
        ''' Activation element, the reply to ActivationResponse, and the return value to
        ''' ActivationResult. Invoke still receives "CallActivation", the name of this method,
        ''' because the base class finds the mapping by the method name. Renaming the method
        ''' requires changing that string as well.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Activation", RequestElementName:="Activation", RequestNamespace:="http://tempuri.org/", ResponseElementName:="ActivationResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CallActivation(ByVal Email As String, ByVal Password As String, ByVal OrderCode As String, ByVal RequestCode As String, ByVal CompanyName As String, ByVal Address1 As String, ByVal Address2 As String, ByVal Address3 As String, ByVal Address4 As String, ByVal City As String, ByVal State As String, ByVal Postcode As String, ByVal Country As String, ByVal ContactPerson As String, ByVal Position As String, ByVal CountryCode As String, ByVal PhoneNo As String, ByVal FaxNo As String, ByVal CompanyURL As String) As <System.Xml.Serialization.XmlElementAttribute("ActivationResult")> String
            ' Nineteen strings are sent in declaration order; every one is serialized even when it
            ' is Nothing or empty, with no checks on this side.
            Dim results() As Object = Me.Invoke("CallActivation", New Object() {Email, Password, OrderCode, RequestCode, CompanyName, Address1, Address2, Address3, Address4, City, State, Postcode, Country, ContactPerson, Position, CountryCode, PhoneNo, FaxNo, CompanyURL})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes all nineteen values on with Nothing as userState.
        ''' </summary>
        Public Overloads Sub CallActivationAsync(ByVal Email As String, ByVal Password As String, ByVal OrderCode As String, ByVal RequestCode As String, ByVal CompanyName As String, ByVal Address1 As String, ByVal Address2 As String, ByVal Address3 As String, ByVal Address4 As String, ByVal City As String, ByVal State As String, ByVal Postcode As String, ByVal Country As String, ByVal ContactPerson As String, ByVal Position As String, ByVal CountryCode As String, ByVal PhoneNo As String, ByVal FaxNo As String, ByVal CompanyURL As String)
            Me.CallActivationAsync(Email, Password, OrderCode, RequestCode, CompanyName, Address1, Address2, Address3, Address4, City, State, Postcode, Country, ContactPerson, Position, CountryCode, PhoneNo, FaxNo, CompanyURL, Nothing)
        End Sub
        
        Public Overloads Sub CallActivationAsync(ByVal Email As String, ByVal Password As String, ByVal OrderCode As String, ByVal RequestCode As String, ByVal CompanyName As String, ByVal Address1 As String, ByVal Address2 As String, ByVal Address3 As String, ByVal Address4 As String, ByVal City As String, ByVal State As String, ByVal Postcode As String, ByVal Country As String, ByVal ContactPerson As String, ByVal Position As String, ByVal CountryCode As String, ByVal PhoneNo As String, ByVal FaxNo As String, ByVal CompanyURL As String, ByVal userState As Object)
            If (Me.CallActivationOperationCompleted Is Nothing) Then
                Me.CallActivationOperationCompleted = AddressOf Me.OnCallActivationOperationCompleted
            End If
            ' Uses the method name, not the wire element name, for the same reason as the blocking
            ' form.
            Me.InvokeAsync("CallActivation", New Object() {Email, Password, OrderCode, RequestCode, CompanyName, Address1, Address2, Address3, Address4, City, State, Postcode, Country, ContactPerson, Position, CountryCode, PhoneNo, FaxNo, CompanyURL}, Me.CallActivationOperationCompleted, userState)
        End Sub
        
        Private Sub OnCallActivationOperationCompleted(ByVal arg As Object)
            If (Not (Me.CallActivationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CallActivationCompleted(Me, New CallActivationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same nineteen-value shape as CallActivation with ProductSerialNumber in third place
        ''' instead of OrderCode, but it uses the default element names derived from its own method
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ActivationNew", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivationNew(ByVal Email As String, ByVal Password As String, ByVal ProductSerialNumber As String, ByVal RequestCode As String, ByVal CompanyName As String, ByVal Address1 As String, ByVal Address2 As String, ByVal Address3 As String, ByVal Address4 As String, ByVal City As String, ByVal State As String, ByVal Postcode As String, ByVal Country As String, ByVal ContactPerson As String, ByVal Position As String, ByVal CountryCode As String, ByVal PhoneNo As String, ByVal FaxNo As String, ByVal CompanyURL As String) As String
            Dim results() As Object = Me.Invoke("ActivationNew", New Object() {Email, Password, ProductSerialNumber, RequestCode, CompanyName, Address1, Address2, Address3, Address4, City, State, Postcode, Country, ContactPerson, Position, CountryCode, PhoneNo, FaxNo, CompanyURL})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ActivationNewAsync(ByVal Email As String, ByVal Password As String, ByVal ProductSerialNumber As String, ByVal RequestCode As String, ByVal CompanyName As String, ByVal Address1 As String, ByVal Address2 As String, ByVal Address3 As String, ByVal Address4 As String, ByVal City As String, ByVal State As String, ByVal Postcode As String, ByVal Country As String, ByVal ContactPerson As String, ByVal Position As String, ByVal CountryCode As String, ByVal PhoneNo As String, ByVal FaxNo As String, ByVal CompanyURL As String)
            Me.ActivationNewAsync(Email, Password, ProductSerialNumber, RequestCode, CompanyName, Address1, Address2, Address3, Address4, City, State, Postcode, Country, ContactPerson, Position, CountryCode, PhoneNo, FaxNo, CompanyURL, Nothing)
        End Sub
        
        ''' <summary>
        ''' All nineteen values plus userState; the String result arrives through
        ''' ActivationNewCompleted.
        ''' </summary>
        Public Overloads Sub ActivationNewAsync(ByVal Email As String, ByVal Password As String, ByVal ProductSerialNumber As String, ByVal RequestCode As String, ByVal CompanyName As String, ByVal Address1 As String, ByVal Address2 As String, ByVal Address3 As String, ByVal Address4 As String, ByVal City As String, ByVal State As String, ByVal Postcode As String, ByVal Country As String, ByVal ContactPerson As String, ByVal Position As String, ByVal CountryCode As String, ByVal PhoneNo As String, ByVal FaxNo As String, ByVal CompanyURL As String, ByVal userState As Object)
            If (Me.ActivationNewOperationCompleted Is Nothing) Then
                Me.ActivationNewOperationCompleted = AddressOf Me.OnActivationNewOperationCompleted
            End If
            Me.InvokeAsync("ActivationNew", New Object() {Email, Password, ProductSerialNumber, RequestCode, CompanyName, Address1, Address2, Address3, Address4, City, State, Postcode, Country, ContactPerson, Position, CountryCode, PhoneNo, FaxNo, CompanyURL}, Me.ActivationNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnActivationNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivationNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivationNewCompleted(Me, New ActivationNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Casts element 0 to System.Data.DataTable, so the reply must deserialize as a DataTable
        ''' with its schema; any other shape fails in the cast or in deserialization.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPurchasedSummary", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPurchasedSummary(ByVal Email As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetPurchasedSummary", New Object() {Email})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetPurchasedSummaryAsync(ByVal Email As String)
            Me.GetPurchasedSummaryAsync(Email, Nothing)
        End Sub
        
        ''' <summary>
        ''' The table reaches the handler through the event's results, built from the same reply as
        ''' the blocking call.
        ''' </summary>
        Public Overloads Sub GetPurchasedSummaryAsync(ByVal Email As String, ByVal userState As Object)
            If (Me.GetPurchasedSummaryOperationCompleted Is Nothing) Then
                Me.GetPurchasedSummaryOperationCompleted = AddressOf Me.OnGetPurchasedSummaryOperationCompleted
            End If
            Me.InvokeAsync("GetPurchasedSummary", New Object() {Email}, Me.GetPurchasedSummaryOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPurchasedSummaryOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPurchasedSummaryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPurchasedSummaryCompleted(Me, New GetPurchasedSummaryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same email-keyed DataTable reply as GetPurchasedSummary, but from a separate remote
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPurchasedSummaryNew", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPurchasedSummaryNew(ByVal Email As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetPurchasedSummaryNew", New Object() {Email})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetPurchasedSummaryNewAsync(ByVal Email As String)
            Me.GetPurchasedSummaryNewAsync(Email, Nothing)
        End Sub
        
        ''' <summary>
        ''' Started without waiting; the table arrives through GetPurchasedSummaryNewCompleted.
        ''' </summary>
        Public Overloads Sub GetPurchasedSummaryNewAsync(ByVal Email As String, ByVal userState As Object)
            If (Me.GetPurchasedSummaryNewOperationCompleted Is Nothing) Then
                Me.GetPurchasedSummaryNewOperationCompleted = AddressOf Me.OnGetPurchasedSummaryNewOperationCompleted
            End If
            Me.InvokeAsync("GetPurchasedSummaryNew", New Object() {Email}, Me.GetPurchasedSummaryNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPurchasedSummaryNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPurchasedSummaryNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPurchasedSummaryNewCompleted(Me, New GetPurchasedSummaryNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an order code and casts element 0 to a DataTable; rows and columns are whatever
        ''' the service returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetActivationRecord", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActivationRecord(ByVal OrderCode As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetActivationRecord", New Object() {OrderCode})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetActivationRecordAsync(ByVal OrderCode As String)
            Me.GetActivationRecordAsync(OrderCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The activation table arrives through the Completed event, not on this call's return.
        ''' </summary>
        Public Overloads Sub GetActivationRecordAsync(ByVal OrderCode As String, ByVal userState As Object)
            If (Me.GetActivationRecordOperationCompleted Is Nothing) Then
                Me.GetActivationRecordOperationCompleted = AddressOf Me.OnGetActivationRecordOperationCompleted
            End If
            Me.InvokeAsync("GetActivationRecord", New Object() {OrderCode}, Me.GetActivationRecordOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetActivationRecordOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetActivationRecordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetActivationRecordCompleted(Me, New GetActivationRecordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends OrderCode then ProdID and casts element 0 to a DataTable; both values are strings,
        ''' so their order must be kept.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetActivationRecordByProductID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActivationRecordByProductID(ByVal OrderCode As String, ByVal ProdID As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetActivationRecordByProductID", New Object() {OrderCode, ProdID})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetActivationRecordByProductIDAsync(ByVal OrderCode As String, ByVal ProdID As String)
            Me.GetActivationRecordByProductIDAsync(OrderCode, ProdID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps the OrderCode-then-ProdID order of the blocking form.
        ''' </summary>
        Public Overloads Sub GetActivationRecordByProductIDAsync(ByVal OrderCode As String, ByVal ProdID As String, ByVal userState As Object)
            If (Me.GetActivationRecordByProductIDOperationCompleted Is Nothing) Then
                Me.GetActivationRecordByProductIDOperationCompleted = AddressOf Me.OnGetActivationRecordByProductIDOperationCompleted
            End If
            Me.InvokeAsync("GetActivationRecordByProductID", New Object() {OrderCode, ProdID}, Me.GetActivationRecordByProductIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetActivationRecordByProductIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetActivationRecordByProductIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetActivationRecordByProductIDCompleted(Me, New GetActivationRecordByProductIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends deviceID then ModuleCode and returns the String in element 0 as received.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GenerateMobileActivationCode", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GenerateMobileActivationCode(ByVal deviceID As String, ByVal ModuleCode As String) As String
            Dim results() As Object = Me.Invoke("GenerateMobileActivationCode", New Object() {deviceID, ModuleCode})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GenerateMobileActivationCodeAsync(ByVal deviceID As String, ByVal ModuleCode As String)
            Me.GenerateMobileActivationCodeAsync(deviceID, ModuleCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Started without waiting; the code arrives through GenerateMobileActivationCodeCompleted.
        ''' </summary>
        Public Overloads Sub GenerateMobileActivationCodeAsync(ByVal deviceID As String, ByVal ModuleCode As String, ByVal userState As Object)
            If (Me.GenerateMobileActivationCodeOperationCompleted Is Nothing) Then
                Me.GenerateMobileActivationCodeOperationCompleted = AddressOf Me.OnGenerateMobileActivationCodeOperationCompleted
            End If
            Me.InvokeAsync("GenerateMobileActivationCode", New Object() {deviceID, ModuleCode}, Me.GenerateMobileActivationCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenerateMobileActivationCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GenerateMobileActivationCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GenerateMobileActivationCodeCompleted(Me, New GenerateMobileActivationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the code and the MAC value exactly as given, in that order, and returns the
        ''' service's String verdict; no hashing of the MAC happens in this method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/IsActivationCodeCorrectGen", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsActivationCodeCorrectGen(ByVal PDAactivationCode As String, ByVal HashMacAddress As String) As String
            Dim results() As Object = Me.Invoke("IsActivationCodeCorrectGen", New Object() {PDAactivationCode, HashMacAddress})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub IsActivationCodeCorrectGenAsync(ByVal PDAactivationCode As String, ByVal HashMacAddress As String)
            Me.IsActivationCodeCorrectGenAsync(PDAactivationCode, HashMacAddress, Nothing)
        End Sub
        
        ''' <summary>
        ''' The handler receives the same String verdict the blocking form would return.
        ''' </summary>
        Public Overloads Sub IsActivationCodeCorrectGenAsync(ByVal PDAactivationCode As String, ByVal HashMacAddress As String, ByVal userState As Object)
            If (Me.IsActivationCodeCorrectGenOperationCompleted Is Nothing) Then
                Me.IsActivationCodeCorrectGenOperationCompleted = AddressOf Me.OnIsActivationCodeCorrectGenOperationCompleted
            End If
            Me.InvokeAsync("IsActivationCodeCorrectGen", New Object() {PDAactivationCode, HashMacAddress}, Me.IsActivationCodeCorrectGenOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsActivationCodeCorrectGenOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsActivationCodeCorrectGenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsActivationCodeCorrectGenCompleted(Me, New IsActivationCodeCorrectGenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends fifteen strings in declaration order and returns nothing; the dates travel as
        ''' strings, so their format is whatever the caller supplies.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InsertInstallStatus", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InsertInstallStatus( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String)
            ' The array that Invoke returns is discarded because the operation has no result;
            ' failures still surface as exceptions.
            Me.Invoke("InsertInstallStatus", New Object() {CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus})
        End Sub
        
        Public Overloads Sub InsertInstallStatusAsync( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String)
            ' Passes the fifteen values on with Nothing as userState.
            Me.InsertInstallStatusAsync(CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus, Nothing)
        End Sub
        
        Public Overloads Sub InsertInstallStatusAsync( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String,  _
                    ByVal userState As Object)
            If (Me.InsertInstallStatusOperationCompleted Is Nothing) Then
                Me.InsertInstallStatusOperationCompleted = AddressOf Me.OnInsertInstallStatusOperationCompleted
            End If
            ' No result is expected; completion only reports Error, Cancelled and UserState.
            Me.InvokeAsync("InsertInstallStatus", New Object() {CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus}, Me.InsertInstallStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnInsertInstallStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.InsertInstallStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds a plain AsyncCompletedEventArgs because there is no Results array to hand
                ' on; invokeArgs.Results is not read.
                RaiseEvent InsertInstallStatusCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same fifteen-string request as InsertInstallStatus, sent to a separate remote operation;
        ''' which date fields to fill is left to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateInstallOrUninstallStatus", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateInstallOrUninstallStatus( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String)
            ' The returned array is ignored, since the operation has no return value.
            Me.Invoke("UpdateInstallOrUninstallStatus", New Object() {CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus})
        End Sub
        
        Public Overloads Sub UpdateInstallOrUninstallStatusAsync( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String)
            ' Fills userState with Nothing and forwards the fifteen values unchanged.
            Me.UpdateInstallOrUninstallStatusAsync(CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus, Nothing)
        End Sub
        
        Public Overloads Sub UpdateInstallOrUninstallStatusAsync( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String,  _
                    ByVal userState As Object)
            If (Me.UpdateInstallOrUninstallStatusOperationCompleted Is Nothing) Then
                Me.UpdateInstallOrUninstallStatusOperationCompleted = AddressOf Me.OnUpdateInstallOrUninstallStatusOperationCompleted
            End If
            ' Starts the update without waiting; only the outcome, not any value, comes back.
            Me.InvokeAsync("UpdateInstallOrUninstallStatus", New Object() {CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus}, Me.UpdateInstallOrUninstallStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateInstallOrUninstallStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateInstallOrUninstallStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes only the error, cancellation flag and userState to the handler.
                RaiseEvent UpdateInstallOrUninstallStatusCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Third operation with the same fifteen-string request; it differs from the other status
        ''' updates only in the remote operation it calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateUsageStatus", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateUsageStatus( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String)
            ' Any failure is thrown from Invoke; on success nothing is returned.
            Me.Invoke("UpdateUsageStatus", New Object() {CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus})
        End Sub
        
        Public Overloads Sub UpdateUsageStatusAsync( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String)
            ' Delegates to the full overload with Nothing as userState.
            Me.UpdateUsageStatusAsync(CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus, Nothing)
        End Sub
        
        Public Overloads Sub UpdateUsageStatusAsync( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String,  _
                    ByVal userState As Object)
            If (Me.UpdateUsageStatusOperationCompleted Is Nothing) Then
                Me.UpdateUsageStatusOperationCompleted = AddressOf Me.OnUpdateUsageStatusOperationCompleted
            End If
            ' The request array has the same order as the blocking form.
            Me.InvokeAsync("UpdateUsageStatus", New Object() {CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus}, Me.UpdateUsageStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateUsageStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateUsageStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Reports completion without results, like the other status updates.
                RaiseEvent UpdateUsageStatusCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fourth operation with the fifteen-string request; ExtendDate is sent like every other
        ''' field, with no checks on this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateExtendStatus", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateExtendStatus( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String)
            ' The reply is discarded; only an exception signals failure.
            Me.Invoke("UpdateExtendStatus", New Object() {CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus})
        End Sub
        
        Public Overloads Sub UpdateExtendStatusAsync( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String)
            ' Delegates to the full overload with Nothing as userState.
            Me.UpdateExtendStatusAsync(CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus, Nothing)
        End Sub
        
        Public Overloads Sub UpdateExtendStatusAsync( _
                    ByVal CompanyName As String,  _
                    ByVal Name As String,  _
                    ByVal PhoneNumber As String,  _
                    ByVal EmailAddress As String,  _
                    ByVal Country As String,  _
                    ByVal PCName As String,  _
                    ByVal InstalledDate As String,  _
                    ByVal SuccessInstalledDate As String,  _
                    ByVal UninstalledDate As String,  _
                    ByVal ExtendDate As String,  _
                    ByVal LatestUsageDate As String,  _
                    ByVal IdentificationID As String,  _
                    ByVal Proser As String,  _
                    ByVal InstallType As String,  _
                    ByVal ArgumentStatus As String,  _
                    ByVal userState As Object)
            If (Me.UpdateExtendStatusOperationCompleted Is Nothing) Then
                Me.UpdateExtendStatusOperationCompleted = AddressOf Me.OnUpdateExtendStatusOperationCompleted
            End If
            ' Starts the update without waiting; the outcome arrives through
            ' UpdateExtendStatusCompleted.
            Me.InvokeAsync("UpdateExtendStatus", New Object() {CompanyName, Name, PhoneNumber, EmailAddress, Country, PCName, InstalledDate, SuccessInstalledDate, UninstalledDate, ExtendDate, LatestUsageDate, IdentificationID, Proser, InstallType, ArgumentStatus}, Me.UpdateExtendStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateExtendStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateExtendStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Carries only Error, Cancelled and UserState to the handler.
                RaiseEvent UpdateExtendStatusCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending Async call started with this userState; that call's callback then
        ''' reports Cancelled as True. Calls started through the overloads without userState pass
        ''' Nothing and cannot be singled out this way.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Treats a URL as local only when it parses as an absolute URI whose host is localhost, in
        ''' any letter case, and whose port is 1024 or above. Example: localhost port 8080 gives
        ''' True, while localhost on the default HTTP port 80 gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the String.Empty reference return False before parsing, so an unset Url
            ' does not throw; Is compares references, so this test catches only that exact empty
            ' instance.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' New Uri throws UriFormatException for a relative or malformed string, so callers see
            ' an exception rather than False for such input.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold; a port below 1024 on localhost and a high port on any
            ' other host both return False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
