' Declares the delegate types used as completion-event handlers for the eStockCardMobileWebSrv
' client's asynchronous calls. Each delegate is a Sub that takes the raising object as sender and
' an event-args object whose type is named after the same operation, so a call's outcome reaches
' the handler only through e and never as a return value. Paired operations such as
' TestDBConnection and TestDBConnection2, or StockCountConfirm and StockCountConfirm2, get
' separate delegate and args types. Option Strict Off allows late binding and implicit narrowing
' conversions in this file, while Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace eStockCardMobileWebSrv
    
    ''' <summary>
    ''' GeneratedCodeAttribute only marks the declaration for tools such as code analysis; it does
    ''' not change how the delegate is invoked.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    ''' <summary>
    ''' A method with these same two parameters, or with no parameters at all through VB's relaxed
    ''' delegate conversion, can be attached to an event of this type with AddHandler and AddressOf.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub TestDBConnectionCompletedEventHandler(ByVal sender As Object, ByVal e As TestDBConnectionCompletedEventArgs)
    
    ''' <summary>
    ''' A separate type from the TestDBConnection handler with its own args type, so the two
    ''' completion events are subscribed to independently.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub TestDBConnection2CompletedEventHandler(ByVal sender As Object, ByVal e As TestDBConnection2CompletedEventArgs)
    
    ''' <summary>
    ''' sender arrives typed as Object, so under Option Strict On in the handler's own file it needs
    ''' a cast, for example DirectCast, before members of the raising object can be called.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub TestConnectionCompletedEventHandler(ByVal sender As Object, ByVal e As TestConnectionCompletedEventArgs)
    
    ''' <summary>
    ''' Delegates are multicast: when the event is raised, every attached handler runs in the order
    ''' it was attached, and an exception thrown by one stops the rest from running.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetItemInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemInfoCompletedEventArgs)
    
    ''' <summary>
    ''' RemoveHandler with AddressOf the same method on the same instance detaches it; a lambda
    ''' attached inline cannot be removed that way unless the delegate was first kept in a variable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetItemInfoBySerialDatasetCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemInfoBySerialDatasetCompletedEventArgs)
    
    ''' <summary>
    ''' e is passed ByVal, so assigning a new object to e inside one handler is not seen by the
    ''' handlers after it; each still receives the original args object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetItemInfoDatasetCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemInfoDatasetCompletedEventArgs)
    
    ''' <summary>
    ''' While this delegate is attached, the event source holds a reference to the handler's target
    ''' object, so that subscriber stays reachable until it is detached or the source itself becomes
    ''' unreachable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetStockInfoBySerialNoCompletedEventHandler(ByVal sender As Object, ByVal e As GetStockInfoBySerialNoCompletedEventArgs)
    
    ''' <summary>
    ''' Distinct from the GetStockInfoBySerialNo handler even though both take an Object and an args
    ''' object; which event it serves is fixed by the declared type, not by the handler's body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetStockInfoBySerialNo2CompletedEventHandler(ByVal sender As Object, ByVal e As GetStockInfoBySerialNo2CompletedEventArgs)
    
    ''' <summary>
    ''' LookupInfoCompleteSerial and LookupInfoCompleteItemCode get separate handler types, so code
    ''' reacting to both completions attaches one handler per event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub LookupInfoCompleteSerialCompletedEventHandler(ByVal sender As Object, ByVal e As LookupInfoCompleteSerialCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub LookupInfoCompleteItemCodeCompletedEventHandler(ByVal sender As Object, ByVal e As LookupInfoCompleteItemCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub INConfirmCompletedEventHandler(ByVal sender As Object, ByVal e As INConfirmCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub StockCountConfirmCompletedEventHandler(ByVal sender As Object, ByVal e As StockCountConfirmCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub StockCountConfirm2CompletedEventHandler(ByVal sender As Object, ByVal e As StockCountConfirm2CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetExpiryDateCompletedEventHandler(ByVal sender As Object, ByVal e As GetExpiryDateCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetStockByLocationCompletedEventHandler(ByVal sender As Object, ByVal e As GetStockByLocationCompletedEventArgs)
    
    ''' <summary>
    ''' Calling Invoke on an instance of this delegate runs every attached target synchronously on
    ''' the calling thread before returning.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub IsConnectedCompletedEventHandler(ByVal sender As Object, ByVal e As IsConnectedCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub RegisterMachineCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterMachineCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub VerifyUserNameCompletedEventHandler(ByVal sender As Object, ByVal e As VerifyUserNameCompletedEventArgs)
    
    ''' <summary>
    ''' Decryption and encryption completions use separate delegate types, so subscribing to one
    ''' does not observe the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub DecryptStringCompletedEventHandler(ByVal sender As Object, ByVal e As DecryptStringCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub EncryptStringCompletedEventHandler(ByVal sender As Object, ByVal e As EncryptStringCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SearchLocationCodeByPartialCodeCompletedEventHandler(ByVal sender As Object, ByVal e As SearchLocationCodeByPartialCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SearchItemCodeByPartialCodeCompletedEventHandler(ByVal sender As Object, ByVal e As SearchItemCodeByPartialCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub IsValidItemCodeCompletedEventHandler(ByVal sender As Object, ByVal e As IsValidItemCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub IsValidLocationCodeCompletedEventHandler(ByVal sender As Object, ByVal e As IsValidLocationCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub IsValidStockCompletedEventHandler(ByVal sender As Object, ByVal e As IsValidStockCompletedEventArgs)
    
    ''' <summary>
    ''' IsValidStock2 has its own handler type beside IsValidStock's, so both completions can be
    ''' handled at once by different methods.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub IsValidStock2CompletedEventHandler(ByVal sender As Object, ByVal e As IsValidStock2CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub HandleConfirmByDateSetCompletedEventHandler(ByVal sender As Object, ByVal e As HandleConfirmByDateSetCompletedEventArgs)
    
    ''' <summary>
    ''' VB identifiers are case-insensitive, so isValidUOMCompletedEventHandler and
    ''' IsValidUOMCompletedEventHandler would name the same type here; the lower-case first letter
    ''' matters only to the spelling stored in metadata, which case-sensitive languages such as C#
    ''' must match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub isValidUOMCompletedEventHandler(ByVal sender As Object, ByVal e As isValidUOMCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub LookupUOMListByItemCodeCompletedEventHandler(ByVal sender As Object, ByVal e As LookupUOMListByItemCodeCompletedEventArgs)
    
    ''' <summary>
    ''' GetSQLDate and GetSQLServerDate have separate delegate types, so each completion event needs
    ''' its own handler signature.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetSQLDateCompletedEventHandler(ByVal sender As Object, ByVal e As GetSQLDateCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetCompanyIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetCompanyIDCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub LookUpCompanyNameCompletedEventHandler(ByVal sender As Object, ByVal e As LookUpCompanyNameCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub CheckLicencingCompletedEventHandler(ByVal sender As Object, ByVal e As CheckLicencingCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SearchStockSQLSerialCompletedEventHandler(ByVal sender As Object, ByVal e As SearchStockSQLSerialCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub IsLocationValidToMoveCompletedEventHandler(ByVal sender As Object, ByVal e As IsLocationValidToMoveCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub StockTransferConfirmCompletedEventHandler(ByVal sender As Object, ByVal e As StockTransferConfirmCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub StockTransferConfirm2CompletedEventHandler(ByVal sender As Object, ByVal e As StockTransferConfirm2CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SearchLocationListCompletedEventHandler(ByVal sender As Object, ByVal e As SearchLocationListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SearchLocationByCodeCompletedEventHandler(ByVal sender As Object, ByVal e As SearchLocationByCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SearchLocationDataSetCompletedEventHandler(ByVal sender As Object, ByVal e As SearchLocationDataSetCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetLocationListCompletedEventHandler(ByVal sender As Object, ByVal e As GetLocationListCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub IsSaveStockTransferOKCompletedEventHandler(ByVal sender As Object, ByVal e As IsSaveStockTransferOKCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SearchItemCodeCompletedEventHandler(ByVal sender As Object, ByVal e As SearchItemCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SearchItemCodeByKeywordCompletedEventHandler(ByVal sender As Object, ByVal e As SearchItemCodeByKeywordCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub GetSQLServerDateCompletedEventHandler(ByVal sender As Object, ByVal e As GetSQLServerDateCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SearchProposeLocationCompletedEventHandler(ByVal sender As Object, ByVal e As SearchProposeLocationCompletedEventArgs)
    
    ''' <summary>
    ''' The delegate's Invoke has exactly this two-parameter signature, so RaiseEvent for an event
    ''' of this type must pass both a sender and a SearchStockInDBCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SearchStockInDBCompletedEventHandler(ByVal sender As Object, ByVal e As SearchStockInDBCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub TestReconstructCompletedEventHandler(ByVal sender As Object, ByVal e As TestReconstructCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SearchUOMbyItemCodeCompletedEventHandler(ByVal sender As Object, ByVal e As SearchUOMbyItemCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub chkUserIDCompletedEventHandler(ByVal sender As Object, ByVal e As chkUserIDCompletedEventArgs)
    
    ''' <summary>
    ''' A delegate variable of this type that is Nothing throws NullReferenceException if invoked
    ''' directly, whereas RaiseEvent on an event with no handlers attached does nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub AuthenticateDeviceCompletedEventHandler(ByVal sender As Object, ByVal e As AuthenticateDeviceCompletedEventArgs)
    
End Namespace
