' Defines the data shapes used when a SOAP web service is called through System.Web.Services: one
' XML-serializable record holding company, contact, licensing and machine details, and a set of
' completion-argument classes, one for each asynchronous operation. Each completion class keeps
' the object array handed over when an asynchronous call finishes, and exposes typed read-only
' properties that cast fixed slots of that array. Before any slot is read, the base class check
' rethrows a stored error or reports cancellation, so callers should test Error and Cancelled
' first or be ready for an exception from Result. In every class here, slot 0 holds the
' operation's return value, and any later slots hold extra returned values such as a company ID,
' request code or license ID, so these slot indexes must match the order in which the results
' array is filled.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace eStockCardOnlineActivation
    
    ''' <summary>
    ''' Marked Serializable, and mapped by XmlType into the XML namespace named in the attribute, so
    ''' XmlSerializer writes and reads each public property below as a child element named after
    ''' that property; renaming a property changes the element name and breaks the match with the
    ''' service's schema. DesignerCategory "code" keeps Visual Studio from opening the class in a
    ''' designer, and DebuggerStepThrough makes the debugger step over these plain accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CustomerTable
        
        ''' <summary>
        ''' Each backing field only stores what its property is given; no property here validates,
        ''' trims or rejects a value, so a record holds exactly what the caller assigned or what was
        ''' read from the XML.
        ''' </summary>
        Private companyNameField As String
        
        ''' <summary>
        ''' String fields start as Nothing on a new instance, and a string element missing from
        ''' incoming XML leaves its field as Nothing, so callers that concatenate or compare these
        ''' values should allow for Nothing.
        ''' </summary>
        Private address1Field As String
        
        Private address2Field As String
        
        Private address3Field As String
        
        Private address4Field As String
        
        Private cityField As String
        
        Private stateField As String
        
        Private countryField As String
        
        Private postcodeField As String
        
        Private countryCodeField As String
        
        Private phoneNoField As String
        
        Private faxNoField As String
        
        Private urlField As String
        
        Private contactPersonField As String
        
        Private positionField As String
        
        Private emailField As String
        
        ''' <summary>
        ''' Integer and Boolean fields cannot hold Nothing: on a new instance, or when the element
        ''' is missing from the XML, they stay 0 or False, so a zero StatusID, LicenseID, CompanyID
        ''' or ProdSubID looks the same as one the sender never supplied.
        ''' </summary>
        Private statusIDField As Integer
        
        Private licenseIDField As Integer
        
        Private uninstallCodeField As String
        
        Private companyIDField As Integer
        
        Private requestCodeField As String
        
        ''' <summary>
        ''' MachineID1 and MachineID2 are two independent strings; nothing in this class ties one to
        ''' the other or requires both to be set.
        ''' </summary>
        Private machineID1Field As String
        
        Private machineID2Field As String
        
        Private prodSubIDField As Integer
        
        Private activationCodeField As String
        
        Private orderCodeField As String
        
        ''' <summary>
        ''' A plain Boolean that is serialized like the other fields; it starts False, so a record
        ''' has to opt in by setting IsTest explicitly.
        ''' </summary>
        Private isTestField As Boolean
        
        ''' <summary>
        ''' XmlSerializer works through these public read-write properties, not the private fields,
        ''' so a new field only reaches the XML if it also gets a public property with both Get and
        ''' Set.
        ''' </summary>
        Public Property CompanyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property
        
        Public Property Address1() As String
            Get
                Return Me.address1Field
            End Get
            Set
                Me.address1Field = value
            End Set
        End Property
        
        Public Property Address2() As String
            Get
                Return Me.address2Field
            End Get
            Set
                Me.address2Field = value
            End Set
        End Property
        
        Public Property Address3() As String
            Get
                Return Me.address3Field
            End Get
            Set
                Me.address3Field = value
            End Set
        End Property
        
        Public Property Address4() As String
            Get
                Return Me.address4Field
            End Get
            Set
                Me.address4Field = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        Public Property State() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        Public Property Postcode() As String
            Get
                Return Me.postcodeField
            End Get
            Set
                Me.postcodeField = value
            End Set
        End Property
        
        Public Property CountryCode() As String
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        Public Property PhoneNo() As String
            Get
                Return Me.phoneNoField
            End Get
            Set
                Me.phoneNoField = value
            End Set
        End Property
        
        Public Property FaxNo() As String
            Get
                Return Me.faxNoField
            End Get
            Set
                Me.faxNoField = value
            End Set
        End Property
        
        Public Property URL() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
        
        Public Property ContactPerson() As String
            Get
                Return Me.contactPersonField
            End Get
            Set
                Me.contactPersonField = value
            End Set
        End Property
        
        Public Property Position() As String
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
        
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
        
        ''' <summary>
        ''' StatusID is only stored and returned here; which numbers are valid and what each means
        ''' is decided outside this class.
        ''' </summary>
        Public Property StatusID() As Integer
            Get
                Return Me.statusIDField
            End Get
            Set
                Me.statusIDField = value
            End Set
        End Property
        
        Public Property LicenseID() As Integer
            Get
                Return Me.licenseIDField
            End Get
            Set
                Me.licenseIDField = value
            End Set
        End Property
        
        Public Property UninstallCode() As String
            Get
                Return Me.uninstallCodeField
            End Get
            Set
                Me.uninstallCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' CompanyID appears here as a record field and also as slot 1 of the insert completion
        ''' results, so the same identifier can reach a caller by either path.
        ''' </summary>
        Public Property CompanyID() As Integer
            Get
                Return Me.companyIDField
            End Get
            Set
                Me.companyIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' RequestCode, like LicenseID, is also returned as a separate slot by the save-activation
        ''' completions, so callers may receive it without a full record.
        ''' </summary>
        Public Property RequestCode() As String
            Get
                Return Me.requestCodeField
            End Get
            Set
                Me.requestCodeField = value
            End Set
        End Property
        
        Public Property MachineID1() As String
            Get
                Return Me.machineID1Field
            End Get
            Set
                Me.machineID1Field = value
            End Set
        End Property
        
        Public Property MachineID2() As String
            Get
                Return Me.machineID2Field
            End Get
            Set
                Me.machineID2Field = value
            End Set
        End Property
        
        Public Property ProdSubID() As Integer
            Get
                Return Me.prodSubIDField
            End Get
            Set
                Me.prodSubIDField = value
            End Set
        End Property
        
        Public Property ActivationCode() As String
            Get
                Return Me.activationCodeField
            End Get
            Set
                Me.activationCodeField = value
            End Set
        End Property
        
        Public Property OrderCode() As String
            Get
                Return Me.orderCodeField
            End Get
            Set
                Me.orderCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last member of the record; any property added after it becomes one more serialized
        ''' element, and a property name the other side does not expect is not matched by it.
        ''' </summary>
        Public Property IsTest() As Boolean
            Get
                Return Me.isTestField
            End Get
            Set
                Me.isTestField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the outcome of the asynchronous customer lookup by product serial. The base
    ''' AsyncCompletedEventArgs stores the error, the cancelled flag and the caller's user state,
    ''' and this subclass adds only the results array and a typed view of its first slot.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCustomerRecordByProductSerialCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The constructor's array is assigned by reference, not copied, so every property reads
        ''' from that same array; a change made elsewhere to the array after construction would show
        ''' through Result.
        ''' </summary>
        Private resultsField As Object()
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build one. The exception, cancelled flag and
        ''' user state go straight to the base class, which uses them later in
        ''' RaiseExceptionIfNecessary.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        ''' <summary>
        ''' Reads slot 0 as a CustomerTable. If the call failed, RaiseExceptionIfNecessary throws a
        ''' TargetInvocationException whose inner exception is the stored error; if it was
        ''' cancelled, it throws InvalidOperationException; only a completed, error-free call gets
        ''' to the cast.
        ''' </summary>
        Public ReadOnly Property Result() As CustomerTable
            Get
                Me.RaiseExceptionIfNecessary
                ' CType to a class type is checked at run time: Nothing in slot 0 gives Nothing,
                ' an object of another type raises InvalidCastException, and an empty array raises
                ' IndexOutOfRangeException.
                Return CType(Me.resultsField(0),CustomerTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same single-slot layout as the lookup by product serial: slot 0 is read as a CustomerTable
    ''' after the error and cancellation check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetCustomerRecordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As CustomerTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),CustomerTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Two-slot completion: slot 0 is the integer return value and slot 1 is a company ID returned
    ''' alongside it, so the array must hold at least two entries before CompanyID is read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InsertCustomerRecordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        ''' <summary>
        ''' CType from Object to Integer unboxes a boxed Integer and converts other values with
        ''' Visual Basic's runtime rules, so a boxed Integer 1 gives 1, and Nothing gives 0 instead
        ''' of throwing.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
        
        ''' <summary>
        ''' Runs the same error and cancellation check as Result, so reading only CompanyID on a
        ''' failed call still throws. Example: a results array of {1, 42} gives Result 1 and
        ''' CompanyID 42.
        ''' </summary>
        Public ReadOnly Property CompanyID() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(1),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same two-slot layout as the plain insert completion: return value in slot 0 and company ID
    ''' in slot 1. Callers that handle both inserts can read them the same way, but the two classes
    ''' share no base type beyond AsyncCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InsertCustomerRecordByProductSerialCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        ''' <summary>
        ''' Slot 0 cast to Integer; a slot holding Nothing comes back as 0, which looks the same as
        ''' a genuine zero return.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
        
        ''' <summary>
        ''' Slot 1 is the company ID. Example: {0, 17} gives Result 0 and CompanyID 17; a
        ''' one-element array makes this getter throw IndexOutOfRangeException.
        ''' </summary>
        Public ReadOnly Property CompanyID() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(1),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Single-slot completion whose result is text; how the string is formed is outside these
    ''' classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GenerateActivationCodeNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        ''' <summary>
        ''' CType from Object to String converts a non-string value through the runtime conversion
        ''' instead of rejecting it, so a boxed integer 5 would come back as "5" and Nothing stays
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same layout as the newer activation-code completion: one string in slot 0, behind the usual
    ''' error and cancellation check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GenerateActivationCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Integer result in slot 0; any mapping from the number to a pass or fail outcome is left to
    ''' the caller.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserAuthenticationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        ''' <summary>
        ''' A failed call throws here before any value is returned, so a caller cannot confuse a
        ''' transport or service error with a numeric result.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Single integer slot, read the same way as the authentication result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsValidWebCredentialCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The result is typed String even though the operation looks like a yes-or-no check, so
    ''' callers must compare its content themselves; this class only returns the text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsValidProductSerialNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        ''' <summary>
        ''' Nothing in slot 0 is returned as Nothing, so callers should test for Nothing before
        ''' comparing the text.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' One string slot, read behind the same error and cancellation check as the other
    ''' serial-number completions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsValidProductSerialNumberAlreadyActivatedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Also a single string slot; apart from the class name, it has the same shape as the other
    ''' serial-number checks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsValidProductSerialNumberByEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' String result in slot 0; the constructor and check follow the same pattern as every other
    ''' completion class here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GenerateModuleCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same single string slot as the plain module-code completion; only the class name separates
    ''' the two.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GenerateModuleCodeUsingProductSerialNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Returns a CustomerTable from slot 0, the same record type used by the customer lookups, so
    ''' one handler can read either result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetMemberRecordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        ''' <summary>
        ''' The cast gives Nothing when slot 0 is empty, so a missing record shows up as Nothing,
        ''' not as an exception.
        ''' </summary>
        Public ReadOnly Property Result() As CustomerTable
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),CustomerTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Three-slot completion: slot 0 is the integer return value, slot 1 a request code string and
    ''' slot 2 a license ID, read in that fixed order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveActivationCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        ''' <summary>
        ''' Integer return value from slot 0, read only after the error and cancellation check.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
        
        ''' <summary>
        ''' Slot 1 holds the request code. Example: a results array of {1, "ABC", 7} gives Result 1,
        ''' RequestCode "ABC" and LicenseID 7.
        ''' </summary>
        Public ReadOnly Property RequestCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(1),String)
            End Get
        End Property
        
        ''' <summary>
        ''' Slot 2 holds the license ID; an array with fewer than three entries makes this getter
        ''' throw IndexOutOfRangeException, even when Result and RequestCode can be read.
        ''' </summary>
        Public ReadOnly Property LicenseID() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(2),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same three-slot layout as the save-activation completion: integer result, request code, then
    ''' license ID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SavePDAActivationCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        ''' <summary>
        ''' Each of the three getters runs RaiseExceptionIfNecessary on its own, so a failed call
        ''' throws whichever property is read first.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
        
        Public ReadOnly Property RequestCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(1),String)
            End Get
        End Property
        
        ''' <summary>
        ''' License ID from slot 2, converted from Object to Integer, with Nothing giving 0.
        ''' </summary>
        Public ReadOnly Property LicenseID() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(2),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Third class with the integer, request code and license ID layout; the slot indexes are the
    ''' same as in the two other save-activation completions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveActivationCodeNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
        
        Public ReadOnly Property RequestCode() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(1),String)
            End Get
        End Property
        
        ''' <summary>
        ''' Reads slot 2 as the license ID; keep this index in step with RequestCode at 1 and Result
        ''' at 0.
        ''' </summary>
        Public ReadOnly Property LicenseID() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(2),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Single integer slot; the class name's casing differs from the other validation completions,
    ''' and any code referring to it must use the name exactly as declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsvalidDeactivationCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Integer result of the deactivation call in slot 0; no further slots are read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DeActivationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        ''' <summary>
        ''' Unboxed from slot 0 after the check; a cancelled call throws InvalidOperationException
        ''' here rather than returning 0.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Integer quantity returned in slot 0; because Nothing converts to 0, an empty slot and a zero
    ''' quantity look the same.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetOrderQtyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' String result in slot 0, so a caller must interpret the returned text itself instead of
    ''' getting a Boolean flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IsEmailAlreadyRegisterCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Returns a string from slot 0 behind the same error and cancellation check as the other
    ''' string results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetActivatedActivationCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Integer count from slot 0; as with the other integer results, a failed call throws and is
    ''' never reported as 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetInstalledCountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Single integer slot holding the result of saving a module.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SaveModuleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Integer result in slot 0; like every completion class here, it reads only after
    ''' RaiseExceptionIfNecessary has passed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.34209"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PreGenProductSerialNumberCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private resultsField As Object()
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.resultsField = results
        End Sub
        
        ''' <summary>
        ''' The base check runs before the index is read, so a failed or cancelled call throws its
        ''' own exception first, even when the results array is empty or Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.resultsField(0),Integer)
            End Get
        End Property
    End Class
    
End Namespace
