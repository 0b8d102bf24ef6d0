' Gives typed access to two tables of the Report DataSet: a goods-receiving master row and its
' detail rows. The master-row part adds null tests and null setters for a few columns. It also
' follows a named DataRelation to reach the detail rows that belong to one master. The detail-row
' constructor stores its owning table, cast to goods_receiving_detailDataTable, and every property
' then indexes the row by that table's column objects and converts the boxed value with CType. A
' failed conversion, including a read of a DBNull cell, comes back as a StrongTypingException that
' carries the original InvalidCastException, so code must check for null before reading a column
' that may hold DBNull.
Partial Public Class Report
    Inherits System.Data.DataSet

    Partial Public Class goods_receiving_masterRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Writes DBNull into reserve_col15 of this master row and replaces whatever the cell held
        ''' before. Afterwards the row's IsNull test on that column returns True.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub Setreserve_col15Null()
            Me(Me.tablegoods_receiving_master.reserve_col15Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' IsNull looks at the row's current data for the column object taken from
        ''' tablegoods_receiving_master, so it tests the same column that Setpay_amountNull clears.
        ''' Use it before converting the raw cell value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function Ispay_amountNull() As Boolean
            Return Me.IsNull(Me.tablegoods_receiving_master.pay_amountColumn)
        End Function

        ''' <summary>
        ''' Convert.DBNull is the same singleton as DBNull.Value, so Ispay_amountNull returns True
        ''' right after this call and stays True until a real amount is assigned.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub Setpay_amountNull()
            Me(Me.tablegoods_receiving_master.pay_amountColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Works as a pair with Setinvoice_amountNull, since both address invoice_amountColumn. For
        ''' example, after Setinvoice_amountNull this returns True, and it returns False again once
        ''' any non-null value is stored in the cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function Isinvoice_amountNull() As Boolean
            Return Me.IsNull(Me.tablegoods_receiving_master.invoice_amountColumn)
        End Function

        ''' <summary>
        ''' Marks invoice_amount as absent rather than zero, so a row whose invoice amount is
        ''' unknown can be told apart from one with an amount of 0.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub Setinvoice_amountNull()
            Me(Me.tablegoods_receiving_master.invoice_amountColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Returns the detail rows linked to this master row through the relation named
        ''' goods_receiving_master_goods_receiving_detail. The relation is looked up by name on each
        ''' call rather than held in a field. If that relation is renamed or removed in the DataSet
        ''' schema, this method returns an empty array every time instead of failing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function Getgoods_receiving_detailRows() As goods_receiving_detailRow()
            ' The string indexer of DataRelationCollection returns Nothing for an unknown name
            ' instead of throwing, so this test is what keeps GetChildRows from receiving a null
            ' relation.
            If (Me.Table.ChildRelations("goods_receiving_master_goods_receiving_detail") Is Nothing) Then
                ' An upper bound of -1 creates a zero-length array, so callers can loop over the
                ' result without first checking it against Nothing.
                Return New goods_receiving_detailRow(-1) {}
            Else
                ' The relation is fetched a second time here instead of reusing the result of the
                ' test. GetChildRows returns DataRow(), and the CType succeeds only when that
                ' array's runtime element type is goods_receiving_detailRow; otherwise it throws
                ' InvalidCastException. A master row with no matching details gives an empty
                ' array, the same shape as the missing-relation branch.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("goods_receiving_master_goods_receiving_detail")), goods_receiving_detailRow())
            End If
        End Function
    End Class

    Partial Public Class goods_receiving_detailRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' Friend access keeps construction inside the assembly, so rows come from the table's own
        ''' row-creation path, which supplies the DataRowBuilder. The typed table reference must be
        ''' assigned here, because every property below reads its column objects from it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' This cast throws InvalidCastException when the builder's table is not a
            ' goods_receiving_detailDataTable, so no detail row object is created for any other
            ' kind of table.
            Me.tablegoods_receiving_detail = CType(Me.Table, goods_receiving_detailDataTable)
        End Sub

        ''' <summary>
        ''' Reads txn_no from the row's current data by column object, which avoids a name lookup on
        ''' each access. A DBNull cell makes the Integer CType fail, and that failure is the only
        ''' case this getter turns into a typed error.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property txn_no() As Integer
            Get
                ' Only InvalidCastException is caught. Any other failure of the row indexer, such
                ' as reading a deleted row, passes to the caller unchanged.
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.txn_noColumn), Integer)
                Catch e As System.InvalidCastException
                    ' The new exception keeps the cast failure as its InnerException, so the
                    ' original type mismatch is still visible when finding out what the cell
                    ' actually held.
                    Throw New System.Data.StrongTypingException("Error la value ng 'txn_no' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                ' The Integer is boxed and passed to the DataRow indexer, which applies the
                ' column's type and constraint checks. When the row belongs to a table, the
                ' indexer also raises that table's column-change events.
                Me(Me.tablegoods_receiving_detail.txn_noColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Reads the same way as txn_no. Because the property type is Integer, a null rev_txn_no
        ''' can't be returned, and this setter has no way to store DBNull.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property rev_txn_no() As Integer
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.rev_txn_noColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'rev_txn_no' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablegoods_receiving_detail.rev_txn_noColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' VB's CType from Object to String rejects DBNull with an InvalidCastException, so an
        ''' absent po_no throws here instead of returning Nothing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property po_no() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.po_noColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'po_no' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.po_noColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The conversion follows VB's rules for numbers, so a boxed value of another numeric type
        ''' still converts. For example, a stored Double 7.0 reads back as 7.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property po_rev_txn_no() As Integer
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.po_rev_txn_noColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'po_rev_txn_no' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablegoods_receiving_detail.po_rev_txn_noColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' item_id is one of several Integer keys on the row, and like the others it throws rather
        ''' than returning 0 when the cell is DBNull. A missing id is therefore never mistaken for a
        ''' real one.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property item_id() As Integer
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.item_idColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'item_id' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablegoods_receiving_detail.item_idColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' To tell whether a description is missing, test the raw cell with IsNull on
        ''' item_descColumn before calling this getter, because a null cell never comes back as a
        ''' value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property item_desc() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.item_descColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'item_desc' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.item_descColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' String column read and written in the same way as item_desc. The setter stores exactly
        ''' the string it is given, without trimming or changing case.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property supp_item_code() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.supp_item_codeColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'supp_item_code' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.supp_item_codeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The unit string and purchase_qty are separate cells, each checked for null on its own,
        ''' so one can hold a value while the other is still DBNull.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property purchase_uom() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.purchase_uomColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'purchase_uom' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.purchase_uomColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' VB converts stored numbers to Double: a stored Integer 12 reads back as 12.0, and a
        ''' DBNull cell throws rather than yielding 0.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property purchase_qty() As Double
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.purchase_qtyColumn), Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'purchase_qty' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tablegoods_receiving_detail.purchase_qtyColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Kept apart from purchase_uom, so a receipt can record a different unit from the one it
        ''' was ordered in. Each unit is read and written on its own.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property received_uom() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.received_uomColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'received_uom' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.received_uomColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' If received_qty is DBNull, this getter throws StrongTypingException rather than
        ''' reporting 0. Code that sums this property across detail rows must therefore skip or fill
        ''' such rows first, or one null cell stops the whole total.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property received_qty() As Double
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.received_qtyColumn), Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'received_qty' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tablegoods_receiving_detail.received_qtyColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A DBNull date fails the cast like every other column, and no default such as
        ''' Date.MinValue is put in its place.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property received_date() As Date
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.received_dateColumn), Date)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'received_date' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tablegoods_receiving_detail.received_dateColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' lct_code follows the same string read path. Its value comes back exactly as stored in
        ''' the cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property lct_code() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.lct_codeColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'lct_code' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.lct_codeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' The setter accepts any string length the column allows; the DataRow indexer raises an
        ''' error if the column's MaxLength or other constraints reject the value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property serial_no() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.serial_noColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'serial_no' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.serial_noColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' store_item_code sits alongside item_code and supp_item_code on the same row. Each is its
        ''' own cell with its own null state.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property store_item_code() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.store_item_codeColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'store_item_code' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.store_item_codeColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Paired with store_item_code in the same way purchase_uom pairs with purchase_qty: the
        ''' two cells are read and checked separately.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property store_item_uom() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.store_item_uomColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'store_item_uom' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.store_item_uomColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Double accessor for reserve_col1. The conversion and null failure behave as in
        ''' purchase_qty, so an unset reserve column throws on read.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property reserve_col1() As Double
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.reserve_col1Column), Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'reserve_col1' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tablegoods_receiving_detail.reserve_col1Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Same behaviour as reserve_col1. Assigning a Double here overwrites any DBNull already in
        ''' the cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property reserve_col2() As Double
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.reserve_col2Column), Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'reserve_col2' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tablegoods_receiving_detail.reserve_col2Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike reserve_col1 and reserve_col2, this reserve column is typed String, so numeric
        ''' text stored here comes back as text and is not converted.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property reserve_col3() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.reserve_col3Column), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'reserve_col3' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.reserve_col3Column) = value
            End Set
        End Property

        ''' <summary>
        ''' String reserve column with the same read and write path as reserve_col3.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property reserve_col4() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.reserve_col4Column), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'reserve_col4' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.reserve_col4Column) = value
            End Set
        End Property

        ''' <summary>
        ''' reserve_col5 is the last String reserve column on the detail row and behaves like
        ''' reserve_col3 and reserve_col4.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property reserve_col5() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.reserve_col5Column), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'reserve_col5' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.reserve_col5Column) = value
            End Set
        End Property

        ''' <summary>
        ''' Returns whatever total is stored in the cell. The getter does not add it up from other
        ''' columns, so keeping it consistent with the other quantity columns is up to the code that
        ''' assigns it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property total_stored_qty() As Double
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.total_stored_qtyColumn), Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'total_stored_qty' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tablegoods_receiving_detail.total_stored_qtyColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Like total_stored_qty, this is a stored Double with no calculation in the accessor. A
        ''' DBNull balance throws rather than being read as nothing owed.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property bal_to_pay() As Double
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.bal_to_payColumn), Double)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'bal_to_pay' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As Double)
                Me(Me.tablegoods_receiving_detail.bal_to_payColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' item_code is read by its own column object, separate from item_id. A row can carry one
        ''' without the other, and each must be null-checked before it is read.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property item_code() As String
            Get
                Try
                    Return CType(Me(Me.tablegoods_receiving_detail.item_codeColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("Error la value ng 'item_code' column ay 'd null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablegoods_receiving_detail.item_codeColumn) = value
            End Set
        End Property
    End Class

End Class
