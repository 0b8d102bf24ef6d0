''' <summary>
''' Holds two kinds of plain value record: a custom table's reserve column with its display label,
''' user ID and company ID, and a reserve column name with an index and label. Both classes only
''' store and return what they are given, with no validation.
''' </summary>
Public Class clsCustomInfoData

#Region " "

    ''' <summary>
    ''' Leaves every field at its default until the properties are set: Nothing for the strings and
    ''' 0 for companyID.
    ''' </summary>
    Sub New()

	End Sub

	''' <summary>
	''' Each argument is copied straight into its property, so callers must pass table, column,
	''' label, user and company in that order.
	''' </summary>
	Sub New(ByVal ctable As String, ByVal ccol As String, ByVal clabel As String, ByVal cuser As String, ByVal ccompany As Integer)
        customTable = ctable
		reserveCol = ccol
		labelName = clabel
		userID = cuser
		companyID = ccompany
	End Sub

#End Region

#Region "Property"

    Public Property customTable() As String
		Get
            Return _customTable
		End Get
		Set(ByVal Value As String)
            _customTable = Value
		End Set
    End Property

    Public Property reserveCol() As String
		Get
            Return _reserveCol
		End Get
		Set(ByVal Value As String)
            _reserveCol = Value
		End Set
	End Property

    Public Property labelName() As String
		Get
            Return _labelName
		End Get
		Set(ByVal Value As String)
            _labelName = Value
		End Set
	End Property

	Public Property userID() As String
		Get
			Return _userID
		End Get
		Set(ByVal Value As String)
			_userID = Value
		End Set
	End Property

	Public Property companyID() As Integer
		Get
			Return _companyID
		End Get
		Set(ByVal Value As Integer)
			_companyID = Value
		End Set
	End Property

#End Region

    Private _customTable As String
    Private _reserveCol As String
    Private _labelName As String
    Private _userID As String

    Private _companyID As Integer

End Class

''' <summary>
''' Values are written and read through Set/Get method pairs rather than properties.
''' </summary>
Public Class clsReserveCol

#Region "New"

	Sub New()

	End Sub

#End Region

	Public Sub SetRCol(ByVal value As String)
		_rCol = value
	End Sub
	Public Function GetRCol() As String
		Return _rCol
	End Function

	Public Sub SetIndex(ByVal value As Integer)
		_index = value
	End Sub

	Public Sub SetLName(ByVal value As String)
		_lName = value
	End Sub
	Public Function GetIndex() As Integer
		Return _index
	End Function

	Public Function GetLName() As String
		Return _lName
	End Function

	Public Function GetNum() As Integer
		Return _num
	End Function

    Private _lName As String
    Private _rCol As String

    Private _num As Integer
    Private _index As Integer

End Class
