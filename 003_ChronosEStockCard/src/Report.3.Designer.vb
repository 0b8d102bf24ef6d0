Option Strict Off
Option Explicit On

Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class purchase_order_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of purchase_order_masterRow)
        
        Private wOShtEXqI As Global.System.Data.DataColumn
        
        Private YHUn5hLZg As Global.System.Data.DataColumn
        
        Private Jp2wMG7SD As Global.System.Data.DataColumn
        
        Private ayXt4DPAJ As Global.System.Data.DataColumn
        
        Private kHOaw06Dj As Global.System.Data.DataColumn
        
        Private Y7hKWf9sV As Global.System.Data.DataColumn
        
        Private pP5FOTLcT As Global.System.Data.DataColumn
        
        Private xwXrhCHXU As Global.System.Data.DataColumn
        
        Private wQWGAR9ZR As Global.System.Data.DataColumn
        
        Private vwE9tGNHP As Global.System.Data.DataColumn
        
        Private aay As Global.System.Data.DataColumn
        
        Private bjAjDOBw9 As Global.System.Data.DataColumn
        
        Private bd1UeMRsm As Global.System.Data.DataColumn
        
        Private NWl1yVWTf As Global.System.Data.DataColumn
        
        Private RKTESYNUC As Global.System.Data.DataColumn
        
        Private CQyL6LZZk As Global.System.Data.DataColumn
        
        Private Jw4vsE2WH As Global.System.Data.DataColumn
        
        Private oDpgRwLeA As Global.System.Data.DataColumn
        
        Private h5h3Sh0K8 As Global.System.Data.DataColumn
        
        Private JatAQcAF0 As Global.System.Data.DataColumn
        
        Private diMsFSRR0 As Global.System.Data.DataColumn
        
        Private i0v5RQ0hZ As Global.System.Data.DataColumn
        
        Private PvbQgkh8M As Global.System.Data.DataColumn
        
        Private Zcb2oO57G As Global.System.Data.DataColumn
        
        Private dRMyaL6Ld As Global.System.Data.DataColumn
        
        Private NyPPDKmoh As Global.System.Data.DataColumn
        
        Private BEcx2CiCU As Global.System.Data.DataColumn
        
        Private PxKk5TZTq As Global.System.Data.DataColumn
        
        Private ld3M6kxNI As Global.System.Data.DataColumn
        
        Private cpGVPKuoG As Global.System.Data.DataColumn
        
        Private ysPC7qSyb As Global.System.Data.DataColumn
        
        Private aaz As Global.System.Data.DataColumn
        
        Private wJxia9D8L As Global.System.Data.DataColumn
        
        Private aba As Global.System.Data.DataColumn
        
        Private COLJwUS1u As Global.System.Data.DataColumn
        
        Private lDfXUFrno As Global.System.Data.DataColumn
        
        Private tpWBmEtoc As Global.System.Data.DataColumn
        
        Private uV68rF4F2 As Global.System.Data.DataColumn
        
        Private nBuujMKo7 As Global.System.Data.DataColumn
        
        Private EhpIbfaXk As Global.System.Data.DataColumn
        
        Private OZvf0qivB As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property status_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.wOShtEXqI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property txn_datetimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.YHUn5hLZg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property creator_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Jp2wMG7SD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property modified_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.ayXt4DPAJ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property modified_datetimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.kHOaw06Dj
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property supp_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Y7hKWf9sV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property supp_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.pP5FOTLcT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bill_toColumn() As Global.System.Data.DataColumn
            Get
                Return Me.xwXrhCHXU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.wQWGAR9ZR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.vwE9tGNHP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property telColumn() As Global.System.Data.DataColumn
            Get
                Return Me.aay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property pay_termColumn() As Global.System.Data.DataColumn
            Get
                Return Me.bjAjDOBw9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property currencyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.bd1UeMRsm
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property cost_center_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.NWl1yVWTf
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ship_toColumn() As Global.System.Data.DataColumn
            Get
                Return Me.RKTESYNUC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property shiptosameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.CQyL6LZZk
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property company_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Jw4vsE2WH
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property remarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.oDpgRwLeA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property request_deliveryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.h5h3Sh0K8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ship_termColumn() As Global.System.Data.DataColumn
            Get
                Return Me.JatAQcAF0
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ship_methodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.diMsFSRR0
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property txn_tax_schemeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.i0v5RQ0hZ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property delivery_chargesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.PvbQgkh8M
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property net_amountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.Zcb2oO57G
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col1Column() As Global.System.Data.DataColumn
            Get
                Return Me.dRMyaL6Ld
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col2Column() As Global.System.Data.DataColumn
            Get
                Return Me.NyPPDKmoh
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col3Column() As Global.System.Data.DataColumn
            Get
                Return Me.BEcx2CiCU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col4Column() As Global.System.Data.DataColumn
            Get
                Return Me.PxKk5TZTq
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col5Column() As Global.System.Data.DataColumn
            Get
                Return Me.ld3M6kxNI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col6Column() As Global.System.Data.DataColumn
            Get
                Return Me.cpGVPKuoG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col7Column() As Global.System.Data.DataColumn
            Get
                Return Me.ysPC7qSyb
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col8Column() As Global.System.Data.DataColumn
            Get
                Return Me.aaz
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col9Column() As Global.System.Data.DataColumn
            Get
                Return Me.wJxia9D8L
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col10Column() As Global.System.Data.DataColumn
            Get
                Return Me.aba
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col11Column() As Global.System.Data.DataColumn
            Get
                Return Me.COLJwUS1u
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col12Column() As Global.System.Data.DataColumn
            Get
                Return Me.lDfXUFrno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col13Column() As Global.System.Data.DataColumn
            Get
                Return Me.tpWBmEtoc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col14Column() As Global.System.Data.DataColumn
            Get
                Return Me.uV68rF4F2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col15Column() As Global.System.Data.DataColumn
            Get
                Return Me.nBuujMKo7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bal_to_billColumn() As Global.System.Data.DataColumn
            Get
                Return Me.EhpIbfaXk
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property bal_to_payColumn() As Global.System.Data.DataColumn
            Get
                Return Me.OZvf0qivB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As purchase_order_masterRow
            Get
                Return CType(Me.Rows(index),purchase_order_masterRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event purchase_order_masterRowChanging As purchase_order_masterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event purchase_order_masterRowChanged As purchase_order_masterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event purchase_order_masterRowDeleting As purchase_order_masterRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event purchase_order_masterRowDeleted As purchase_order_masterRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addpurchase_order_masterRow(ByVal row As purchase_order_masterRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addpurchase_order_masterRow(ByVal rev_txn_no As Integer, ByVal revision_no As String, ByVal status_id As Integer, ByVal txn_datetime As Date, ByVal creator_user As String, ByVal modified_user As String, ByVal modified_datetime As Date, ByVal supp_code As String, ByVal supp_name As String, ByVal bill_to As String, ByVal contact As String, ByVal fax As String, ByVal tel As String, ByVal pay_term As String, ByVal currency As String, ByVal cost_center_id As String, ByVal ship_to As String, ByVal shiptosame As Boolean, ByVal company_id As Integer, ByVal remark As String, ByVal request_delivery As Date, ByVal ship_term As Integer, ByVal ship_method As Integer, ByVal txn_tax_scheme As Integer, ByVal delivery_charges As Decimal, ByVal net_amount As Decimal, ByVal reserve_col1 As String, ByVal reserve_col2 As String, ByVal reserve_col3 As String, ByVal reserve_col4 As String, ByVal reserve_col5 As String, ByVal reserve_col6 As String, ByVal reserve_col7 As String, ByVal reserve_col8 As String, ByVal reserve_col9 As Date, ByVal reserve_col10 As Date, ByVal reserve_col11 As Double, ByVal reserve_col12 As Double, ByVal reserve_col13 As Double, ByVal reserve_col14 As Double, ByVal reserve_col15 As String, ByVal bal_to_bill As Decimal, ByVal bal_to_pay As Decimal) As purchase_order_masterRow
            Dim purchase_order_masterRowById As purchase_order_masterRow = CType(Me.NewRow,purchase_order_masterRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, rev_txn_no, revision_no, status_id, txn_datetime, creator_user, modified_user, modified_datetime, supp_code, supp_name, bill_to, contact, fax, tel, pay_term, currency, cost_center_id, ship_to, shiptosame, company_id, remark, request_delivery, ship_term, ship_method, txn_tax_scheme, delivery_charges, net_amount, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9, reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15, bal_to_bill, bal_to_pay}
            purchase_order_masterRowById.ItemArray = columnValuesArray
            Me.Rows.Add(purchase_order_masterRowById)
            Return purchase_order_masterRowById
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As purchase_order_masterDataTable = CType(MyBase.Clone,purchase_order_masterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New purchase_order_masterDataTable()
        End Function
        
    End Class
    
End Class
