Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    Partial Friend Module Resources
        
        Friend ReadOnly Property String_COM_LayoutControlItem19_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(501916)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem2_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502006)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem20_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502094)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem21_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502184)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem24_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502274)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem25_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502364)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem28_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502454)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem29_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502544)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem3_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502634)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem30_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502722)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem33_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502812)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem35_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502902)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem36_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(502992)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem37_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(503082)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem38_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(503172)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem39_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(503262)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem4_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(503352)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem40_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(503440)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem42_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(503530)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem43_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(503620)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem45_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(503710)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem47_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(503800)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem5_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(503890)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem6_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(503978)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem7_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504066)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem8_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504154)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LayoutControlItem9_CustFormText() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504242)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lbl1stCopy_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504330)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lbl2ndCopy_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504386)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lbl3rdCopy_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504442)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lbl4thCopy_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504498)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lbl5thCopy_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504554)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lbl6thCopy_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504610)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lbl7thCopy_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504666)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lbl8thCopy_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504722)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblAddress1_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504778)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblAddress2_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504836)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblAddress3_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504894)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblAddress4_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(504952)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblBackupDir_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505010)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblCity_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505070)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblCompanyName_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505120)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblContactPerson_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505184)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblCountry_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505252)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblCurrency_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505308)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblCustomerCode_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505366)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblDays_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505432)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblDelimiter_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505482)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblEmail_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505542)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblFax_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505594)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblFaxNo_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505642)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblItemCode_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505694)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblMsg_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505752)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblPasword_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505800)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblPaymentTerm_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505856)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblPhoneNo_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505920)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblPosition_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(505976)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblPostCode_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506034)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblSampleDO_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506092)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblState_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506150)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblUserID_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506202)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lblWebURL_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506256)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_location_code_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506310)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_Location_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506372)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LocationCode_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506424)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LookUpEdit_Currency_Code_Caption() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506484)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LookUpEdit_Currency_Description_Caption() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506574)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LookUpEdit_Customer_Group_Caption() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506678)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LookUpEdit_Supplier_Group_Caption() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506770)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_LookUpEdit_UOM_Code_Caption() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506862)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycAddAmount1_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(506942)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycAddAmount2_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(507004)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycBillTo_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(507066)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycCustomer_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(507120)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycDate_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(507178)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycDeductAmount2_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(507228)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycDepositAmount_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(507296)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycFrom_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(507364)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycKeyword_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(507414)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycNetAmount_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(507470)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycSalesInCharge_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(507530)), resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property String_COM_lycSerialNo_Text() As String
            Get
                Return ResourceManager.GetString(CStr(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(507598)), resourceCulture)
            End Get
        End Property
    End Module
End Namespace
