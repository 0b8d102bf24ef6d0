' Declares the delegate types used as completion-event handlers for the eStockCardOnlineActivation
' web-service client's asynchronous calls. Most take the raising object as sender and an args type
' named after the same operation, and the handler reads that operation's outcome from e. Four of
' them, UpdateUsageStatus, UpdateInstallOrUninstallStatus, InsertInstallStatus and
' UpdateExtendStatus, take the framework's AsyncCompletedEventArgs directly, so their handlers see
' only Error, Cancelled and UserState and no returned value. Because those four share one
' signature, a single handler method can be attached to all four events with AddressOf. Option
' Strict Off and Option Explicit On apply to this file alone.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace eStockCardOnlineActivation
    
    ''' <summary>
    ''' A lambda attached to an event of this type, such as Sub(s, ev) followed by its body, gets ev
    ''' inferred as ActivationNewCompletedEventArgs from this signature, with no type written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub ActivationNewCompletedEventHandler(ByVal sender As Object, ByVal e As ActivationNewCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub UserAuthenticationCompletedEventHandler(ByVal sender As Object, ByVal e As UserAuthenticationCompletedEventArgs)
    
    ''' <summary>
    ''' DeActivation's handler type is separate from ActivationNew's, so one method can serve both
    ''' events only if its parameters fit both signatures.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub DeActivationCompletedEventHandler(ByVal sender As Object, ByVal e As DeActivationCompletedEventArgs)
    
    ''' <summary>
    ''' GenerateActivationCode and GenerateActivationCodeNew have unrelated delegate types;
    ''' subscribing to one does not deliver the other's completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub GenerateActivationCodeCompletedEventHandler(ByVal sender As Object, ByVal e As GenerateActivationCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub GetOrderQtyCompletedEventHandler(ByVal sender As Object, ByVal e As GetOrderQtyCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub GetActivatedActivationCodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetActivatedActivationCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub EncryptMD5CompletedEventHandler(ByVal sender As Object, ByVal e As EncryptMD5CompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub SaveActivationCodeCompletedEventHandler(ByVal sender As Object, ByVal e As SaveActivationCodeCompletedEventArgs)
    
    ''' <summary>
    ''' IsvalidDeactivationCode keeps its lower-case v; VB ignores identifier case, but the metadata
    ''' name keeps this exact spelling for case-sensitive callers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  _
    Public Delegate Sub IsvalidDeactivationCodeCompletedEventHandler(ByVal sender As Object, ByVal e As IsvalidDeactivationCodeCompletedEventArgs)
    
    ''' <summary>
    ''' From here on the attribute lines end without an underscore; VB's implicit line continuation
    ''' after an attribute still joins each one to the declaration below. A handler of this type
    ''' finds e.Error Nothing when the args were built without an exception and e.Cancelled True
    ''' when they were built as cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub UpdateUsageStatusCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' e.UserState returns the state object the args were constructed with, which lets a handler
    ''' match a completion to the call that supplied that state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub UpdateInstallOrUninstallStatusCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' The fully qualified name is written even though System.ComponentModel is imported; both
    ''' spellings refer to the same framework class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub InsertInstallStatusCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' Attaching one method to all four untyped-result events only requires that it take an Object
    ''' and an AsyncCompletedEventArgs, or a wider type such as EventArgs for the second parameter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub UpdateExtendStatusCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' GetActivationRecordByProductID and GetActivationRecord each have their own args type, so
    ''' code waiting on both completions subscribes twice with matching handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GetActivationRecordByProductIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetActivationRecordByProductIDCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GetCustomerRecordCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomerRecordCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GetCustomerRecordByProductSerialCompletedEventHandler(ByVal sender As Object, ByVal e As GetCustomerRecordByProductSerialCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub InsertCustomerRecordCompletedEventHandler(ByVal sender As Object, ByVal e As InsertCustomerRecordCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub InsertCustomerRecordByProductSerialCompletedEventHandler(ByVal sender As Object, ByVal e As InsertCustomerRecordByProductSerialCompletedEventArgs)
    
    ''' <summary>
    ''' Order-code encryption and decryption report through separate events with separate args
    ''' types, so handling both needs two subscriptions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub EncryptOrderCodeCompletedEventHandler(ByVal sender As Object, ByVal e As EncryptOrderCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub DecryptOrderCodeCompletedEventHandler(ByVal sender As Object, ByVal e As DecryptOrderCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GenerateModuleCodeUsingProductSerialNumberCompletedEventHandler(ByVal sender As Object, ByVal e As GenerateModuleCodeUsingProductSerialNumberCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GetPackageModuleByProductSerialCompletedEventHandler(ByVal sender As Object, ByVal e As GetPackageModuleByProductSerialCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GetActivationRecordCompletedEventHandler(ByVal sender As Object, ByVal e As GetActivationRecordCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub SaveModuleCompletedEventHandler(ByVal sender As Object, ByVal e As SaveModuleCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GetInstalledCountCompletedEventHandler(ByVal sender As Object, ByVal e As GetInstalledCountCompletedEventArgs)
    
    ''' <summary>
    ''' GetPurchasedSummary and GetPurchasedSummaryNew are separate delegate types; a handler for
    ''' one does not run when the other completes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GetPurchasedSummaryCompletedEventHandler(ByVal sender As Object, ByVal e As GetPurchasedSummaryCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GetPurchasedSummaryNewCompletedEventHandler(ByVal sender As Object, ByVal e As GetPurchasedSummaryNewCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub PreGenProductSerialNumberCompletedEventHandler(ByVal sender As Object, ByVal e As PreGenProductSerialNumberCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GenerateModuleCodeCompletedEventHandler(ByVal sender As Object, ByVal e As GenerateModuleCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GenerateActivationCodeNewCompletedEventHandler(ByVal sender As Object, ByVal e As GenerateActivationCodeNewCompletedEventArgs)
    
    ''' <summary>
    ''' IsValidProductSerialNumber has two further variants below, AlreadyActivated and ByEmail,
    ''' each with its own handler and args type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub IsValidProductSerialNumberCompletedEventHandler(ByVal sender As Object, ByVal e As IsValidProductSerialNumberCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GenerateMobileActivationCodeCompletedEventHandler(ByVal sender As Object, ByVal e As GenerateMobileActivationCodeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub SaveActivationCodeNewCompletedEventHandler(ByVal sender As Object, ByVal e As SaveActivationCodeNewCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub GetMemberRecordCompletedEventHandler(ByVal sender As Object, ByVal e As GetMemberRecordCompletedEventArgs)
    
    ''' <summary>
    ''' An exception thrown by any attached handler propagates to the code that raised the event and
    ''' skips the handlers attached after it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub IsEmailAlreadyRegisterCompletedEventHandler(ByVal sender As Object, ByVal e As IsEmailAlreadyRegisterCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub IsValidWebCredentialCompletedEventHandler(ByVal sender As Object, ByVal e As IsValidWebCredentialCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub IsValidProductSerialNumberAlreadyActivatedCompletedEventHandler(ByVal sender As Object, ByVal e As IsValidProductSerialNumberAlreadyActivatedCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub IsValidProductSerialNumberByEmailCompletedEventHandler(ByVal sender As Object, ByVal e As IsValidProductSerialNumberByEmailCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub IsActivationCodeCorrectGenCompletedEventHandler(ByVal sender As Object, ByVal e As IsActivationCodeCorrectGenCompletedEventArgs)
    
    ''' <summary>
    ''' While a handler stays attached, the client holds a reference to the handler's target, which
    ''' keeps that object reachable until RemoveHandler detaches it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub SavePDAActivationCodeCompletedEventHandler(ByVal sender As Object, ByVal e As SavePDAActivationCodeCompletedEventArgs)
    
    ''' <summary>
    ''' A handler declared with e As Object also fits here under relaxed delegate conversion, since
    ''' any args type widens to Object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209")>  
    Public Delegate Sub CallActivationCompletedEventHandler(ByVal sender As Object, ByVal e As CallActivationCompletedEventArgs)
    
End Namespace
