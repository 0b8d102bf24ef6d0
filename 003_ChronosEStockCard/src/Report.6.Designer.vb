Option Strict Off
Option Explicit On

Partial Public Class Report
    Inherits Global.System.Data.DataSet
    
    Partial Public Class goods_return_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of goods_return_detailRow)
        
        Private vKVDu38jK As Global.System.Data.DataColumn
        
        Private KFrLd8isd As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property rev_txn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.KFrLd8isd
            End Get
        End Property
        
        Private abm As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property grn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.abm
            End Get
        End Property
        
        Private bFMjd9pwU As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property grn_rev_txn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.bFMjd9pwU
            End Get
        End Property
        
        Private J3QnlEyRI As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property po_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.J3QnlEyRI
            End Get
        End Property
        
        Private AvlwIle3S As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property po_rev_txn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.AvlwIle3S
            End Get
        End Property
        
        Private EjBrTv0NL As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property item_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.EjBrTv0NL
            End Get
        End Property
        
        Private abn As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property item_descColumn() As Global.System.Data.DataColumn
            Get
                Return Me.abn
            End Get
        End Property
        
        Private vZdKL3uqN As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property supp_item_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.vZdKL3uqN
            End Get
        End Property
        
        Private FIVEUxnph As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property received_uomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.FIVEUxnph
            End Get
        End Property
        
        Private S6mdohMxk As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property received_qtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.S6mdohMxk
            End Get
        End Property
        
        Private abo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reasonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.abo
            End Get
        End Property
        
        Private yCuqiAlO4 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property lct_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.yCuqiAlO4
            End Get
        End Property
        
        Private mZcIKUvpM As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property serial_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.mZcIKUvpM
            End Get
        End Property
        
        Private MhdsKOSVR As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property returned_qtyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.MhdsKOSVR
            End Get
        End Property
        
        Private JBnQdqVlg As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property returned_uomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.JBnQdqVlg
            End Get
        End Property
        
        Private qTbYRfmqu As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col1Column() As Global.System.Data.DataColumn
            Get
                Return Me.qTbYRfmqu
            End Get
        End Property
        
        Private QX77xbVHD As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col2Column() As Global.System.Data.DataColumn
            Get
                Return Me.QX77xbVHD
            End Get
        End Property
        
        Private abp As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col3Column() As Global.System.Data.DataColumn
            Get
                Return Me.abp
            End Get
        End Property
        
        Private XbX0Bsh13 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col4Column() As Global.System.Data.DataColumn
            Get
                Return Me.XbX0Bsh13
            End Get
        End Property
        
        Private abq As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property reserve_col5Column() As Global.System.Data.DataColumn
            Get
                Return Me.abq
            End Get
        End Property
        
        Private yMfcVThjX As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property company_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.yMfcVThjX
            End Get
        End Property
        
        Private QuwC6n3wC As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property item_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnitem_code
            End Get
        End Property
        
        Private xEeuOZeQk As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property moredescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.xEeuOZeQk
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As goods_return_detailRow
            Get
                Return CType(Me.Rows(index),goods_return_detailRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event goods_return_detailRowChanging As goods_return_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event goods_return_detailRowChanged As goods_return_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event goods_return_detailRowDeleting As goods_return_detailRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event goods_return_detailRowDeleted As goods_return_detailRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub Addgoods_return_detailRow(ByVal row As goods_return_detailRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function Addgoods_return_detailRow(ByVal txn_no As Integer, ByVal parentgoods_return_masterRowBygoods_return_master_goods_return_detail As goods_return_masterRow, ByVal grn_no As String, ByVal grn_rev_txn_no As Integer, ByVal po_no As String, ByVal po_rev_txn_no As Integer, ByVal item_id As Integer, ByVal item_desc As String, ByVal supp_item_code As String, ByVal received_uom As String, ByVal received_qty As Double, ByVal reason As String, ByVal lct_code As String, ByVal serial_no As String, ByVal returned_qty As Double, ByVal returned_uom As String, ByVal reserve_col1 As Double, ByVal reserve_col2 As Double, ByVal reserve_col3 As String, ByVal reserve_col4 As String, ByVal reserve_col5 As String, ByVal company_id As Integer, ByVal item_code As String, ByVal moredesc As String) As goods_return_detailRow
            Dim rowgoods_return_detailRow As goods_return_detailRow = CType(Me.NewRow,goods_return_detailRow)
            Dim objCols() As Object = New Object() {txn_no, Nothing, grn_no, grn_rev_txn_no, po_no, po_rev_txn_no, item_id, item_desc, supp_item_code, received_uom, received_qty, reason, lct_code, serial_no, returned_qty, returned_uom, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, company_id, item_code, moredesc}
            If (Not (parentgoods_return_masterRowBygoods_return_master_goods_return_detail) Is Nothing) Then
                objCols(1) = parentgoods_return_masterRowBygoods_return_master_goods_return_detail(1)
            End If
            rowgoods_return_detailRow.ItemArray = objCols
            Me.Rows.Add(rowgoods_return_detailRow)
            Return rowgoods_return_detailRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As goods_return_detailDataTable = CType(MyBase.Clone,goods_return_detailDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New goods_return_detailDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.vKVDu38jK = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710104))
            Me.KFrLd8isd = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710120))
            Me.abm = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710144))
            Me.bFMjd9pwU = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710160))
            Me.J3QnlEyRI = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710192))
            Me.AvlwIle3S = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710206))
            Me.EjBrTv0NL = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710236))
            Me.abn = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710254))
            Me.vZdKL3uqN = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710276))
            Me.FIVEUxnph = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710308))
            Me.S6mdohMxk = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710336))
            Me.abo = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710364))
            Me.yCuqiAlO4 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710380))
            Me.mZcIKUvpM = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710400))
            Me.MhdsKOSVR = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710422))
            Me.JBnQdqVlg = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710450))
            Me.qTbYRfmqu = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710478))
            Me.QX77xbVHD = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710506))
            Me.abp = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710534))
            Me.XbX0Bsh13 = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710562))
            Me.abq = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710590))
            Me.yMfcVThjX = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710618))
            Me.QuwC6n3wC = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710642))
            Me.xEeuOZeQk = MyBase.Columns(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710664))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.vKVDu38jK = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710684), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.vKVDu38jK)
            Me.KFrLd8isd = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710700), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.KFrLd8isd)
            Me.abm = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710724), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.abm)
            Me.bFMjd9pwU = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710740), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.bFMjd9pwU)
            Me.J3QnlEyRI = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710772), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.J3QnlEyRI)
            Me.AvlwIle3S = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710786), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.AvlwIle3S)
            Me.EjBrTv0NL = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710816), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.EjBrTv0NL)
            Me.abn = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710834), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.abn)
            Me.vZdKL3uqN = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710856), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.vZdKL3uqN)
            Me.FIVEUxnph = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710888), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.FIVEUxnph)
            Me.S6mdohMxk = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710916), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.S6mdohMxk)
            Me.abo = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710944), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.abo)
            Me.yCuqiAlO4 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710960), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.yCuqiAlO4)
            Me.mZcIKUvpM = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1710980), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.mZcIKUvpM)
            Me.MhdsKOSVR = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1711002), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.MhdsKOSVR)
            Me.JBnQdqVlg = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1711030), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.JBnQdqVlg)
            Me.qTbYRfmqu = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1711058), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.qTbYRfmqu)
            Me.QX77xbVHD = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1711086), GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.QX77xbVHD)
            Me.abp = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1711114), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.abp)
            Me.XbX0Bsh13 = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1711142), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.XbX0Bsh13)
            Me.abq = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1711170), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.abq)
            Me.yMfcVThjX = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1711198), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.yMfcVThjX)
            Me.QuwC6n3wC = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1711222), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.QuwC6n3wC)
            Me.xEeuOZeQk = New Global.System.Data.DataColumn(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(1711244), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.xEeuOZeQk)
            Me.abm.MaxLength = 50
            Me.J3QnlEyRI.MaxLength = 50
            Me.abn.MaxLength = 90
            Me.vZdKL3uqN.MaxLength = 50
            Me.FIVEUxnph.MaxLength = 50
            Me.abo.MaxLength = 90
            Me.yCuqiAlO4.MaxLength = 50
            Me.mZcIKUvpM.MaxLength = 30
            Me.JBnQdqVlg.MaxLength = 50
            Me.abp.MaxLength = 90
            Me.XbX0Bsh13.MaxLength = 90
            Me.abq.MaxLength = 90
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Newgoods_return_detailRow() As goods_return_detailRow
            Return CType(Me.NewRow,goods_return_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New goods_return_detailRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(goods_return_detailRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent goods_return_detailRowChanged(Me, New goods_return_detailRowChangeEvent(CType(e.Row,goods_return_detailRow), e.Action))
        End Sub
        
    End Class
    
End Class
