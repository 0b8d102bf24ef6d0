' Defines a typed DataSet with two nested table classes for shipping records. The master table
' class supplies the XML schema type that serializers use for it and registers the DataSet's own
' schema in the caller's schema set, adding it only once. The detail table class holds one cached
' DataColumn reference per column. Its constructors and Clone refresh those references through
' InitVars, and the column properties, indexer and Add methods read or fill rows through them. Any
' path that creates or replaces the table's columns has to run InitVars afterwards, or the cached
' references go stale.
Partial Public Class SalesReportScheme
    Inherits Global.System.Data.DataSet

    Partial Public Class sales_shipping_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_shipping_masterRow)

        ''' <summary>
        ''' Builds the XML schema type for this table: a sequence of two wildcard elements plus two
        ''' fixed-value attributes that name the DataSet namespace and this table class. As a side
        ''' effect it adds the whole DataSet schema to xs, unless a schema with byte-identical
        ''' serialized content is already registered under the same target namespace. In that case
        ''' it returns early so the set does not end up holding a duplicate.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A fresh DataSet instance is created only to read its Namespace and its serializable
            ' schema; no data from it is used.
            Dim ds As SalesReportScheme = New SalesReportScheme()
            ' The first wildcard allows zero to unbounded elements from the XML Schema namespace,
            ' processed laxly, so an inline schema may appear or be absent.
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' The second wildcard needs at least one element from the diffgram namespace;
            ' MaxOccurs is left at its default of one.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' FixedValue ties the attribute to the DataSet's namespace, so a reader can match the
            ' type back to this DataSet.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "sales_shipping_masterDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' dsSchema is the DataSet's complete schema, which is what gets compared against xs
            ' and possibly added to it.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The byte comparison runs only when xs already has schemas in the same target
            ' namespace; otherwise control falls straight through to the Add.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The DataSet schema is serialized once into s1, and each candidate is then
                    ' serialized into s2 for comparison.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 before each write clears the previous candidate's bytes;
                        ' without it, the lengths would grow and the streams would never match.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Equal length is a cheap filter; only candidates with the same serialized
                        ' size are compared byte by byte.
                        If (s1.Length = s2.Length) Then
                            ' Both streams were left at their ends by Write, so they are rewound
                            ' before reading.
                            s1.Position = 0
                            s2.Position = 0

                            ' Reads one byte from each stream per pass and stops at the end of s1
                            ' or when a pair differs. For two identical 3-byte streams, the loop
                            ' reads three equal pairs and stops with s1.Position = 3 = s1.Length.
                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            ' Reaching the end of s1 is taken as a match, so the schema is already
                            ' present and the type is returned without adding dsSchema.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    ' The Finally block closes both memory streams on every exit, including the
                    ' early Return inside the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when no schema shared the namespace or no candidate matched, so the DataSet
            ' schema is registered here before returning the type.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class sales_shipping_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of sales_shipping_detailRow)

        ''' <summary>
        ''' Each column field caches the DataColumn with the matching name. The fields are Nothing
        ''' until InitVars runs and must be refreshed whenever the column objects are replaced.
        ''' </summary>
        Private columnrev_txn_no As Global.System.Data.DataColumn

        Private columnshipped_date As Global.System.Data.DataColumn

        Private columnpackage_no As Global.System.Data.DataColumn

        Private columnship_method As Global.System.Data.DataColumn

        Private columntracking_no As Global.System.Data.DataColumn

        Private columnship_out As Global.System.Data.DataColumn

        Private columndriver_name As Global.System.Data.DataColumn

        Private columntruck_no As Global.System.Data.DataColumn

        Private columndriver_ic As Global.System.Data.DataColumn

        Private columnref_no As Global.System.Data.DataColumn

        Private columnreserve_col1 As Global.System.Data.DataColumn

        Private columnreserve_col2 As Global.System.Data.DataColumn

        Private columnreserve_col3 As Global.System.Data.DataColumn

        Private columnreserve_col4 As Global.System.Data.DataColumn

        Private columnreserve_col5 As Global.System.Data.DataColumn

        Private columnidx As Global.System.Data.DataColumn

        Private columnmoredesc As Global.System.Data.DataColumn

        ''' <summary>
        ''' The public constructor names the table and runs InitClass between BeginInit and EndInit,
        ''' so the table's initialization is completed in one batch by EndInit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "sales_shipping_detail"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from another table without copying its columns or rows.
        ''' Because it reads table.DataSet, the source table must belong to a DataSet; otherwise the
        ''' comparisons fail on a null reference.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are set only where the source overrides its
            ' DataSet's value, so values inherited from the DataSet stay inherited in the new
            ' table.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' The column properties return the cached fields rather than looking columns up by name.
        ''' They return Nothing if InitVars has not yet run on this instance.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property rev_txn_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrev_txn_no
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property shipped_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshipped_date
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property package_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpackage_no
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property ship_methodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnship_method
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property tracking_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntracking_no
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property ship_outColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnship_out
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property driver_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndriver_name
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property truck_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntruck_no
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property driver_icColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndriver_ic
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property ref_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnref_no
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property reserve_col1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property reserve_col2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property reserve_col3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property reserve_col4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col4
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property reserve_col5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnreserve_col5
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property idxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidx
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property moredescColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmoredesc
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Count is the number of rows in the Rows collection, including rows marked
                ' deleted that have not yet been accepted.
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As sales_shipping_detailRow
            Get
                ' The cast assumes every row was created by this table's NewRow. An index outside
                ' 0 to Count - 1 raises from the Rows collection.
                Return CType(Me.Rows(index), sales_shipping_detailRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overloads Sub Addsales_shipping_detailRow(ByVal row As sales_shipping_detailRow)
            ' The row must have been produced by this table's NewRow and must not already be in a
            ' table, because Rows.Add rejects rows from elsewhere.
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Creates and adds a row from individual values, placed by position into ItemArray. The
        ''' array order must therefore match the table's column order, with slot 0 reserved for the
        ''' value taken from the parent row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overloads Function Addsales_shipping_detailRow(ByVal parentsales_shipping_masterRowBysales_shipping_master_sales_shipping_detail As sales_shipping_masterRow, ByVal shipped_date As Date, ByVal package_no As String, ByVal ship_method As String, ByVal tracking_no As String, ByVal ship_out As Boolean, ByVal driver_name As String, ByVal truck_no As String, ByVal driver_ic As String, ByVal ref_no As String, ByVal reserve_col1 As Double, ByVal reserve_col2 As Double, ByVal reserve_col3 As String, ByVal reserve_col4 As String, ByVal reserve_col5 As String, ByVal idx As String, ByVal moredesc As String) As sales_shipping_detailRow
            Dim rowsales_shipping_detailRow As sales_shipping_detailRow = CType(Me.NewRow, sales_shipping_detailRow)
            ' Slot 0 starts as Nothing. In an ItemArray, a Nothing entry leaves that column at its
            ' default value, so with no parent the first column keeps its default.
            Dim columnValuesArray() As Object = New Object() {Nothing, shipped_date, package_no, ship_method, tracking_no, ship_out, driver_name, truck_no, driver_ic, ref_no, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, idx, moredesc}
            If (Not (parentsales_shipping_masterRowBysales_shipping_master_sales_shipping_detail) Is Nothing) Then
                ' The parent's second column (index 1) is copied into slot 0. For example, a
                ' parent row whose second column holds 42 gives the new row 42 as its first value.
                columnValuesArray(0) = parentsales_shipping_masterRowBysales_shipping_master_sales_shipping_detail(1)
            End If
            ' Setting ItemArray converts each value to its column's type. A value that cannot be
            ' converted, or an array longer than the column count, throws before the row is added.
            rowsales_shipping_detailRow.ItemArray = columnValuesArray
            ' The row joins the table only after all values are set, so constraints are checked
            ' against the full set of values.
            Me.Rows.Add(rowsales_shipping_detailRow)
            Return rowsales_shipping_detailRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone builds the copy through CreateInstance, which is why the cast to this
            ' class succeeds. InitVars is then needed because the copy owns new DataColumn
            ' objects.
            Dim cln As sales_shipping_detailDataTable = CType(MyBase.Clone, sales_shipping_detailDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Returning this class, not a plain DataTable, keeps clones and other base-class
            ' copies strongly typed.
            Return New sales_shipping_detailDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Sub InitVars()
            ' Columns are looked up by name. A name absent from the collection leaves its field as
            ' Nothing, and any renamed column must be changed here and in the matching property
            ' together.
            Me.columnrev_txn_no = MyBase.Columns("rev_txn_no")
            Me.columnshipped_date = MyBase.Columns("shipped_date")
            Me.columnpackage_no = MyBase.Columns("package_no")
            Me.columnship_method = MyBase.Columns("ship_method")
            Me.columntracking_no = MyBase.Columns("tracking_no")
            Me.columnship_out = MyBase.Columns("ship_out")
            Me.columndriver_name = MyBase.Columns("driver_name")
            Me.columntruck_no = MyBase.Columns("truck_no")
            Me.columndriver_ic = MyBase.Columns("driver_ic")
            Me.columnref_no = MyBase.Columns("ref_no")
            Me.columnreserve_col1 = MyBase.Columns("reserve_col1")
            Me.columnreserve_col2 = MyBase.Columns("reserve_col2")
            Me.columnreserve_col3 = MyBase.Columns("reserve_col3")
            Me.columnreserve_col4 = MyBase.Columns("reserve_col4")
            Me.columnreserve_col5 = MyBase.Columns("reserve_col5")
            Me.columnidx = MyBase.Columns("idx")
            Me.columnmoredesc = MyBase.Columns("moredesc")
        End Sub

    End Class

End Class
