Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsSDRMemory6k"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsSDRMemory6k
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the Memories table, returned by the Memories property. InitClass sets it
    ''' when the schema is first built, and InitVars looks it up again by name. It becomes Nothing
    ''' when InitVars runs and the Tables collection holds no table named Memories, for example
    ''' after the table is removed or after Reset.
    ''' </summary>
    Private tableMemories As MemoriesDataTable
    
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode property. It starts as
    ''' IncludeSchema and InitClass assigns the same value again, so a new instance writes its
    ''' schema together with its data unless a caller changes the mode. Clone copies this value
    ''' explicitly, because the base class does not know about this field.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds an empty dataset that already holds the Memories table and all its columns. InitClass
    ''' runs between BeginInit and EndInit so the whole schema is added as one initialization. One
    ''' shared handler is attached to both the Tables and Relations change events only after
    ''' InitClass, so the table addition made there never reaches SchemaChanged. Later removals from
    ''' either collection make SchemaChanged refresh the cached table reference.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Restores an instance from runtime serialization. Passing False to the base constructor stops
    ''' the base from building the schema, so this constructor chooses one of three paths. For
    ''' binary data it re-points only the dataset's table field with InitVars(False), because the
    ''' table's own serialization constructor already binds its column fields. For XML-form data it
    ''' reads the stored schema text and then either rebuilds the typed table by hand
    ''' (IncludeSchema) or reads the schema straight into this instance. Rows are loaded last by
    ''' GetSerializationData.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' The binary branch attaches the schema-change handlers itself and returns early, so it
        ' skips the schema text and GetSerializationData steps below.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as a string under the key XmlSchema; SerializationInfo.GetValue
        ' throws if that key is absent, so data written by another type cannot load here.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' In IncludeSchema mode the schema is first loaded into a scratch DataSet. Only its
        ' Memories table is re-created as a MemoriesDataTable, so the typed class is the one that
        ' ends up in this instance; any other tables in the schema arrive later through Merge as
        ' plain DataTables.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' A schema without a table named Memories skips the typed table, and the Memories
            ' property then returns Nothing after InitVars runs.
            If (Not (ds.Tables("Memories")) Is Nothing) Then
                ' The copy constructor carries over only the table's name, prefix, capacity and
                ' the settings that differ from its dataset; it creates no columns. The columns
                ' reach this table only when Merge runs below, which is why InitVars has to come
                ' after Merge and not before.
                MyBase.Tables.Add(New MemoriesDataTable(ds.Tables("Memories")))
            End If
            ' Dataset-level settings are copied from the scratch DataSet before merging, so this
            ' instance matches the serialized one in name, prefix, namespace, locale, case
            ' sensitivity and constraint enforcement.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with preserveChanges False and MissingSchemaAction.Add fills in the columns,
            ' constraints and any tables that this instance lacks, taking them from the scratch
            ' DataSet's schema.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Binds tableMemories and, through InitVars(True), every column field of the table to
            ' the columns Merge just added. Until this runs those fields are Nothing, so typed row
            ' access would fail.
            Me.InitVars
        Else
            ' For other modes the schema text is read directly into this instance instead of
            ' through a scratch DataSet.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized rows into the tables set up above. It has to follow the schema
        ' steps, because rows can only be placed in tables whose columns already exist.
        Me.GetSerializationData(info, context)
        ' Handlers are attached only after restoration, so the table additions made during
        ' restoration do not reach SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Returns the cached field instead of searching Tables, so the result is only as current as
    ''' the last InitVars call. It is Nothing when no Memories table is present. Browsable(False)
    ''' hides it from property grids, while the Content visibility setting lets the designer
    ''' serialize the table's contents.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Memories() As MemoriesDataTable
        Get
            Return Me.tableMemories
        End Get
    End Property
    
    ''' <summary>
    ''' Overrides the base property so the mode lives in a local field. The base class reads this
    ''' overridable property when it serializes, so the value decides whether a schema travels with
    ''' the data. InitClass and Clone both assign it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base Tables property only to attach the Hidden designer-serialization setting;
    ''' it returns the same collection, so adding or removing tables through it behaves exactly like
    ''' the base property.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Same as Tables: it returns the base relations collection unchanged and only hides it from
    ''' designer serialization. No relations are defined for this dataset.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' The base class calls this override when it needs the derived schema built. It runs the same
    ''' InitClass as the public constructor, inside BeginInit and EndInit.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Copies the structure without rows. After the base clone, InitVars looks the Memories table
    ''' up again by name, so the clone's Memories property and column fields refer to the clone's
    ''' own table and not to this instance's table. SchemaSerializationMode is copied by hand
    ''' because it lives in a field of this class.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsSDRMemory6k = CType(MyBase.Clone,dsSDRMemory6k)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False keeps the designer from writing the Tables collection; InitClass recreates
    ''' the Memories table whenever an instance is constructed.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Returning False keeps the designer from writing the Relations collection, for the same
    ''' reason as ShouldSerializeTables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' XML serialization uses this method to read the dataset. In IncludeSchema mode it empties
    ''' this instance, reads schema and data into a scratch DataSet, re-creates Memories as the
    ''' typed table, copies the dataset settings and merges everything in, following the same steps
    ''' as the deserialization constructor. In other modes the XML is read directly into the
    ''' existing schema. Both branches end with InitVars, so the cached table and column fields
    ''' match what was read.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' The mode is decided from the reader's content, not from this instance's own
        ' SchemaSerializationMode property.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset removes the tables InitClass created. Without it, the Tables.Add below would
            ' meet an existing table named Memories and throw DuplicateNameException. Reset also
            ' fires SchemaChanged, which sets tableMemories to Nothing until InitVars runs again.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' ReadXml on the scratch DataSet consumes both the inline schema and the data rows
            ' from the same reader.
            ds.ReadXml(reader)
            If (Not (ds.Tables("Memories")) Is Nothing) Then
                ' The typed table starts with no columns. Merge supplies the columns and the rows
                ' from the scratch DataSet.
                MyBase.Tables.Add(New MemoriesDataTable(ds.Tables("Memories")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' As in the deserialization constructor, MissingSchemaAction.Add lets Merge add the
            ' columns the new typed table lacks, then the rows.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' The schema already present in this instance is used, so XML elements that do not
            ' match it are not loaded as new columns by this branch.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Produces the dataset's schema as an XmlSchema object by writing it to a memory stream and
    ''' parsing it back. Both schema provider methods call it on a new instance.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' Passing Nothing as the encoding lets XmlTextWriter use its default UTF-8 encoding.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' WriteXmlSchema leaves the stream positioned at its end; rewinding to 0 is required, or
        ' the reader would find no content to parse.
        stream.Position = 0
        ' With a Nothing validation handler, XmlSchema.Read raises schema errors as exceptions
        ' instead of reporting them to a callback.
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Shorthand for InitVars(True): it refreshes both the dataset's table reference and the
    ''' table's column fields. Clone, ReadXmlSerializable, SchemaChanged and the IncludeSchema
    ''' deserialization branch use this form.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Looks the table up by name. When no table named Memories exists, the lookup gives Nothing
    ''' and so does the field. When the table exists but is a plain DataTable, the CType cast throws
    ''' InvalidCastException. With initTable False only the dataset field changes; the binary
    ''' deserialization path uses that because its table has already bound its own columns.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableMemories = CType(MyBase.Tables("Memories"),MemoriesDataTable)
        If (initTable = true) Then
            ' The Nothing check covers the states after a removal or Reset, when this method runs
            ' with no Memories table present.
            If (Not (Me.tableMemories) Is Nothing) Then
                Me.tableMemories.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the dataset name, empty prefix, namespace and serialization mode, then adds the one
    ''' Memories table, whose own constructor builds all the columns. The namespace set here is what
    ''' the two schema provider methods read back from their new instances. EnforceConstraints True
    ''' makes the unique Index key apply while rows are loaded and edited.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "dsSDRMemory6k"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsSDRMemory6k.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableMemories = New MemoriesDataTable()
        ' The table is added through MyBase.Tables; the constructors attach their schema-change
        ' handlers only after InitClass, so this addition raises no SchemaChanged call.
        MyBase.Tables.Add(Me.tableMemories)
    End Sub
    
    ''' <summary>
    ''' Returning False keeps the designer from writing the Memories property's value, matching the
    ''' hidden Tables and Relations collections.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Function ShouldSerializeMemories() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Shared handler for both the Tables and Relations change events. Only removals matter. After
    ''' a table or relation is removed, InitVars looks the Memories table up again, so the cached
    ''' field becomes Nothing instead of pointing at a table that has left the dataset. Additions
    ''' and refreshes fall through without any action.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' The XmlSchemaProvider attribute on the class names this method, and XML serialization calls
    ''' it to describe the type. It returns a complex type whose content is one wildcard element in
    ''' the dataset's namespace. It also adds the full dataset schema to the supplied set, unless a
    ''' byte-identical schema for the same target namespace is already registered there.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A new instance supplies the namespace and the schema text; its constructor runs
        ' InitClass, so both always reflect the fixed schema and never a caller's modified copy.
        Dim ds As dsSDRMemory6k = New dsSDRMemory6k()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        ' Tying the wildcard to the dataset namespace means the element content is validated
        ' against the dataset schema added to the set below.
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only schemas already registered under the same target namespace are candidates for the
        ' duplicate check; with none registered, the schema is simply added.
        If xs.Contains(dsSchema.TargetNamespace) Then
            ' s1 receives this dataset's schema bytes once. s2 is cleared with SetLength(0) and
            ' refilled for each candidate in turn, so one stream serves the whole loop.
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Comparing lengths first rules out most differing schemas cheaply. Only when
                    ' the lengths agree are both streams rewound and compared byte by byte.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' The loop stops at the first pair of unequal bytes or when s1 is used up.
                        ' Example: two 812-byte streams that differ at byte 400 leave s1.Position
                        ' at 401, not 812, so the next candidate is tried; identical streams leave
                        ' it at 812.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' s1 read to its end means an equal schema is already in the set, so the
                        ' type is returned without adding a second copy.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block closes both memory streams whether the method returns early on
                ' a match or continues to the Add below.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when no registered schema matched, including when the namespace had no schemas
        ' at all.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events of MemoriesDataTable; the argument carries the
    ''' affected row already cast to MemoriesRow, plus the DataRowAction.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Delegate Sub MemoriesRowChangeEventHandler(ByVal sender As Object, ByVal e As MemoriesRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class MemoriesDataTable
        Inherits Global.System.Data.TypedTableBase(Of MemoriesRow)
        
        ''' <summary>
        ''' One cached DataColumn field per column. InitClass creates them when the table is built,
        ''' and InitVars binds them again by name. The *Column properties and every MemoriesRow
        ''' accessor read the columns through these fields, so a field left Nothing breaks access to
        ''' its column.
        ''' </summary>
        Private columnIndex As Global.System.Data.DataColumn
        
        Private columnOwner As Global.System.Data.DataColumn
        
        Private columnGroup As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Frequency is a Double column that rejects DBNull and defaults to 0.
        ''' </summary>
        Private columnFrequency As Global.System.Data.DataColumn
        
        Private columnMode As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Backing field for the column named Step. The row property is called _Step, and its null
        ''' helpers Is_StepNull and Set_StepNull, because Step is a reserved word in Visual Basic.
        ''' </summary>
        Private columnStep As Global.System.Data.DataColumn
        
        Private columnOffsetDirection As Global.System.Data.DataColumn
        
        Private columnRepeaterOffset As Global.System.Data.DataColumn
        
        Private columnToneMode As Global.System.Data.DataColumn
        
        Private columnToneValue As Global.System.Data.DataColumn
        
        Private columnRFPower As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Highlight has no default value, so a row from NewMemoriesRow holds DBNull here and the
        ''' Highlight getter throws until a value is assigned.
        ''' </summary>
        Private columnHighlight As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' HighLightColor is an Integer column with no default, so like Highlight it starts as
        ''' DBNull on a new row.
        ''' </summary>
        Private columnHighLightColor As Global.System.Data.DataColumn
        
        Private columnRXFilterLow As Global.System.Data.DataColumn
        
        Private columnRXFilterHigh As Global.System.Data.DataColumn
        
        Private columnSquelchOn As Global.System.Data.DataColumn
        
        Private columnSquelchLevel As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' RTTYmark is the only Short column; its default is written 2210S to match, and
        ''' AddMemoriesRow takes a Short argument for it.
        ''' </summary>
        Private columnRTTYmark As Global.System.Data.DataColumn
        
        Private columnRTTYshift As Global.System.Data.DataColumn
        
        Private columnDIGLoffset As Global.System.Data.DataColumn
        
        Private columnDIGUoffset As Global.System.Data.DataColumn
        
        Private columnScanLockout As Global.System.Data.DataColumn
        
        Private columnPanadapterBandwidth As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' TXprofile, MicProfile and FavoritesLabel are the three columns whose row getters return
        ''' String.Empty for DBNull instead of throwing.
        ''' </summary>
        Private columnTXprofile As Global.System.Data.DataColumn
        
        Private columnMicProfile As Global.System.Data.DataColumn
        
        Private columnFavoritesButton As Global.System.Data.DataColumn
        
        Private columnFavoritesLabel As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' FavoritesBackColor and FavoritesTextColor have no default, so they start as DBNull on a
        ''' new row and their getters throw until the row gets values.
        ''' </summary>
        Private columnFavoritesBackColor As Global.System.Data.DataColumn
        
        Private columnFavoritesTextColor As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Builds a standalone table named Memories with its full column set, inside BeginInit and
        ''' EndInit. The dataset's InitClass and CreateInstance both use this constructor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Memories"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Used when the dataset re-creates the typed table from a plain table read from a schema.
        ''' It copies no columns; Merge adds them afterwards. The source table must belong to a
        ''' DataSet, because its DataSet property is read for the comparisons below.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when the source table overrides
            ' its dataset's value; otherwise this table keeps following the dataset it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString names, so two separate CultureInfo objects
            ' for en-US count as equal and nothing is copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' Runtime deserialization path for a table serialized on its own or inside a binary
        ''' dataset. The base constructor restores the columns and rows, and InitVars then binds the
        ''' column fields to them by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Each *Column property returns its cached field. It is Nothing until InitClass or
        ''' InitVars has run, and after the schema changes it keeps returning the old column until
        ''' InitVars runs again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property IndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIndex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property OwnerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOwner
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property GroupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroup
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FrequencyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFrequency
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ModeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMode
            End Get
        End Property
        
        ''' <summary>
        ''' StepColumn is the property name recorded in the Step column's extended properties.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StepColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property OffsetDirectionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOffsetDirection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RepeaterOffsetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRepeaterOffset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ToneModeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnToneMode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ToneValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnToneValue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RFPowerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRFPower
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property HighlightColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHighlight
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property HighLightColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHighLightColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RXFilterLowColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRXFilterLow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RXFilterHighColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRXFilterHigh
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SquelchOnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSquelchOn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SquelchLevelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSquelchLevel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RTTYmarkColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRTTYmark
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RTTYshiftColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRTTYshift
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DIGLoffsetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIGLoffset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property DIGUoffsetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIGUoffset
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ScanLockoutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnScanLockout
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property PanadapterBandwidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPanadapterBandwidth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TXprofileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTXprofile
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MicProfileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMicProfile
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FavoritesButtonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFavoritesButton
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FavoritesLabelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFavoritesLabel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FavoritesBackColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFavoritesBackColor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property FavoritesTextColorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFavoritesTextColor
            End Get
        End Property
        
        ''' <summary>
        ''' Returns Rows.Count, which also counts rows marked Deleted that have not yet been
        ''' accepted, so it can exceed the number of rows a caller sees as live.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Looks a row up by its position in Rows, not by the Index column: Item(0) is the first
        ''' row in the collection even if its Index is 5. FindByIndex is the key lookup. A position
        ''' outside the range throws IndexOutOfRangeException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As MemoriesRow
            Get
                Return CType(Me.Rows(index),MemoriesRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from OnRowChanging before a change is applied; an exception thrown by a handler
        ''' stops the change.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event MemoriesRowChanging As MemoriesRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowChanged after a change has been applied.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event MemoriesRowChanged As MemoriesRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleting before a row is deleted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event MemoriesRowDeleting As MemoriesRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleted after a row has been deleted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Event MemoriesRowDeleted As MemoriesRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row the caller has already filled, normally one from NewMemoriesRow, so that row
        ''' keeps the column defaults for every value it did not set. Rows.Add throws if the row
        ''' belongs to another table or is already in this one, or if its Index breaks the unique
        ''' key.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddMemoriesRow(ByVal row As MemoriesRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and adds a row in one call. Every column except Index receives the passed
        ''' argument, so column defaults do not apply on this path unless an argument is Nothing.
        ''' Index comes from the auto-increment. The parameter named _Step fills the Step column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddMemoriesRow(ByVal Owner As String, ByVal Group As String, ByVal Name As String, ByVal Frequency As Double, ByVal Mode As String, ByVal _Step As Integer, ByVal OffsetDirection As Integer, ByVal RepeaterOffset As Double, ByVal ToneMode As Integer, ByVal ToneValue As String, ByVal RFPower As Integer, ByVal Highlight As Integer, ByVal HighLightColor As Integer, ByVal RXFilterLow As Integer, ByVal RXFilterHigh As Integer, ByVal SquelchOn As Boolean, ByVal SquelchLevel As Integer, ByVal RTTYmark As Short, ByVal RTTYshift As Integer, ByVal DIGLoffset As Integer, ByVal DIGUoffset As Integer, ByVal ScanLockout As Boolean, ByVal PanadapterBandwidth As Double, ByVal TXprofile As String, ByVal MicProfile As String, ByVal FavoritesButton As Integer, ByVal FavoritesLabel As String, ByVal FavoritesBackColor As String, ByVal FavoritesTextColor As String) As MemoriesRow
            Dim rowMemoriesRow As MemoriesRow = CType(Me.NewRow,MemoriesRow)
            ' The array order must match the column order fixed in InitClass: 30 slots in all.
            ' Nothing in the first slot keeps the auto-incremented Index that NewRow assigned.
            ' Example: on an empty table with the default seed 0 and step 1, the first call yields
            ' Index 0 and the second Index 1.
            Dim columnValuesArray() As Object = New Object() {Nothing, Owner, Group, Name, Frequency, Mode, _Step, OffsetDirection, RepeaterOffset, ToneMode, ToneValue, RFPower, Highlight, HighLightColor, RXFilterLow, RXFilterHigh, SquelchOn, SquelchLevel, RTTYmark, RTTYshift, DIGLoffset, DIGUoffset, ScanLockout, PanadapterBandwidth, TXprofile, MicProfile, FavoritesButton, FavoritesLabel, FavoritesBackColor, FavoritesTextColor}
            ' Setting ItemArray converts each value to its column's type and throws if a value
            ' does not fit, while the row is still outside the table.
            rowMemoriesRow.ItemArray = columnValuesArray
            ' Adding the row raises the changing and changed events through the On* overrides and
            ' checks the unique Index constraint; a failure leaves the row out of the table.
            Me.Rows.Add(rowMemoriesRow)
            Return rowMemoriesRow
        End Function
        
        ''' <summary>
        ''' Finds a row by its Index value through the primary key declared in InitClass. It returns
        ''' Nothing when no row has that key; Rows.Find works here only because that key exists.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByIndex(ByVal Index As Integer) As MemoriesRow
            Return CType(Me.Rows.Find(New Object() {Index}),MemoriesRow)
        End Function
        
        ''' <summary>
        ''' Copies the table's structure without rows. The base clone goes through CreateInstance,
        ''' and InitVars then binds the copy's column fields by name, so they refer to columns held
        ''' by the copy.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MemoriesDataTable = CType(MyBase.Clone,MemoriesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Lets base-class operations such as Clone and Copy produce a MemoriesDataTable instead of
        ''' a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MemoriesDataTable()
        End Function
        
        ''' <summary>
        ''' Binds every column field by looking its column up by name. A column missing from the
        ''' collection leaves its field Nothing, and the matching row accessor cannot work. Clone,
        ''' the serialization constructor and the dataset's InitVars(True) call this method.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnIndex = MyBase.Columns("Index")
            Me.columnOwner = MyBase.Columns("Owner")
            Me.columnGroup = MyBase.Columns("Group")
            Me.columnName = MyBase.Columns("Name")
            Me.columnFrequency = MyBase.Columns("Frequency")
            Me.columnMode = MyBase.Columns("Mode")
            Me.columnStep = MyBase.Columns("Step")
            Me.columnOffsetDirection = MyBase.Columns("OffsetDirection")
            Me.columnRepeaterOffset = MyBase.Columns("RepeaterOffset")
            Me.columnToneMode = MyBase.Columns("ToneMode")
            Me.columnToneValue = MyBase.Columns("ToneValue")
            Me.columnRFPower = MyBase.Columns("RFPower")
            Me.columnHighlight = MyBase.Columns("Highlight")
            Me.columnHighLightColor = MyBase.Columns("HighLightColor")
            Me.columnRXFilterLow = MyBase.Columns("RXFilterLow")
            Me.columnRXFilterHigh = MyBase.Columns("RXFilterHigh")
            Me.columnSquelchOn = MyBase.Columns("SquelchOn")
            Me.columnSquelchLevel = MyBase.Columns("SquelchLevel")
            Me.columnRTTYmark = MyBase.Columns("RTTYmark")
            Me.columnRTTYshift = MyBase.Columns("RTTYshift")
            Me.columnDIGLoffset = MyBase.Columns("DIGLoffset")
            Me.columnDIGUoffset = MyBase.Columns("DIGUoffset")
            Me.columnScanLockout = MyBase.Columns("ScanLockout")
            Me.columnPanadapterBandwidth = MyBase.Columns("PanadapterBandwidth")
            Me.columnTXprofile = MyBase.Columns("TXprofile")
            Me.columnMicProfile = MyBase.Columns("MicProfile")
            Me.columnFavoritesButton = MyBase.Columns("FavoritesButton")
            Me.columnFavoritesLabel = MyBase.Columns("FavoritesLabel")
            Me.columnFavoritesBackColor = MyBase.Columns("FavoritesBackColor")
            Me.columnFavoritesTextColor = MyBase.Columns("FavoritesTextColor")
        End Sub
        
        ''' <summary>
        ''' Creates the columns in the fixed order AddMemoriesRow relies on, then declares the key
        ''' and the per-column rules. The columns are added before the constraint because the
        ''' UniqueConstraint refers to columnIndex, which must already belong to the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnIndex = New Global.System.Data.DataColumn("Index", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndex)
            Me.columnOwner = New Global.System.Data.DataColumn("Owner", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOwner)
            Me.columnGroup = New Global.System.Data.DataColumn("Group", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroup)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnFrequency = New Global.System.Data.DataColumn("Frequency", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFrequency)
            Me.columnMode = New Global.System.Data.DataColumn("Mode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMode)
            Me.columnStep = New Global.System.Data.DataColumn("Step", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            ' The extended properties record the names StepColumn, columnStep and Step used for
            ' this column's accessors.
            Me.columnStep.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "StepColumn")
            Me.columnStep.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnStep")
            Me.columnStep.ExtendedProperties.Add("Generator_UserColumnName", "Step")
            MyBase.Columns.Add(Me.columnStep)
            Me.columnOffsetDirection = New Global.System.Data.DataColumn("OffsetDirection", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOffsetDirection)
            Me.columnRepeaterOffset = New Global.System.Data.DataColumn("RepeaterOffset", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRepeaterOffset)
            Me.columnToneMode = New Global.System.Data.DataColumn("ToneMode", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnToneMode)
            Me.columnToneValue = New Global.System.Data.DataColumn("ToneValue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnToneValue)
            Me.columnRFPower = New Global.System.Data.DataColumn("RFPower", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRFPower)
            Me.columnHighlight = New Global.System.Data.DataColumn("Highlight", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHighlight)
            Me.columnHighLightColor = New Global.System.Data.DataColumn("HighLightColor", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHighLightColor)
            Me.columnRXFilterLow = New Global.System.Data.DataColumn("RXFilterLow", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRXFilterLow)
            Me.columnRXFilterHigh = New Global.System.Data.DataColumn("RXFilterHigh", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRXFilterHigh)
            Me.columnSquelchOn = New Global.System.Data.DataColumn("SquelchOn", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSquelchOn)
            Me.columnSquelchLevel = New Global.System.Data.DataColumn("SquelchLevel", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSquelchLevel)
            Me.columnRTTYmark = New Global.System.Data.DataColumn("RTTYmark", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTTYmark)
            Me.columnRTTYshift = New Global.System.Data.DataColumn("RTTYshift", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRTTYshift)
            Me.columnDIGLoffset = New Global.System.Data.DataColumn("DIGLoffset", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIGLoffset)
            Me.columnDIGUoffset = New Global.System.Data.DataColumn("DIGUoffset", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIGUoffset)
            Me.columnScanLockout = New Global.System.Data.DataColumn("ScanLockout", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnScanLockout)
            Me.columnPanadapterBandwidth = New Global.System.Data.DataColumn("PanadapterBandwidth", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPanadapterBandwidth)
            Me.columnTXprofile = New Global.System.Data.DataColumn("TXprofile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTXprofile)
            Me.columnMicProfile = New Global.System.Data.DataColumn("MicProfile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMicProfile)
            Me.columnFavoritesButton = New Global.System.Data.DataColumn("FavoritesButton", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFavoritesButton)
            Me.columnFavoritesLabel = New Global.System.Data.DataColumn("FavoritesLabel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFavoritesLabel)
            Me.columnFavoritesBackColor = New Global.System.Data.DataColumn("FavoritesBackColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFavoritesBackColor)
            Me.columnFavoritesTextColor = New Global.System.Data.DataColumn("FavoritesTextColor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFavoritesTextColor)
            ' The True argument makes this unique constraint the table's primary key, which
            ' FindByIndex needs for Rows.Find.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint2", New Global.System.Data.DataColumn() {Me.columnIndex}, true))
            ' Index is auto-numbered from the default seed 0 in steps of 1, rejects DBNull and
            ' must be unique. A caller can still assign an Index by hand, and a duplicate then
            ' breaks the unique key.
            Me.columnIndex.AutoIncrement = true
            Me.columnIndex.AllowDBNull = false
            Me.columnIndex.Unique = true
            ' Owner, Group, Name, Frequency and Mode reject DBNull, so their row getters cast
            ' directly without a DBNull check. Their text defaults are the two-character literal
            ' of two quote marks, not String.Empty.
            Me.columnOwner.AllowDBNull = false
            Me.columnOwner.DefaultValue = CType("""""",Object)
            Me.columnGroup.AllowDBNull = false
            Me.columnGroup.DefaultValue = CType("""""",Object)
            Me.columnName.AllowDBNull = false
            Me.columnName.DefaultValue = CType("""""",Object)
            Me.columnFrequency.AllowDBNull = false
            Me.columnFrequency.DefaultValue = CType(0R,Object)
            Me.columnMode.AllowDBNull = false
            Me.columnMode.DefaultValue = CType("""""",Object)
            ' From Step on, the columns allow DBNull. Defaults apply only to rows made with
            ' NewMemoriesRow: a new row reads _Step 10, RFPower 100, RXFilterLow 0 and
            ' RXFilterHigh 3000 until changed. The caption TuneStep affects only display; the
            ' column is still named Step.
            Me.columnStep.Caption = "TuneStep"
            Me.columnStep.DefaultValue = CType(10,Object)
            Me.columnOffsetDirection.DefaultValue = CType(1,Object)
            Me.columnRepeaterOffset.DefaultValue = CType(0R,Object)
            Me.columnToneMode.DefaultValue = CType(0,Object)
            Me.columnToneValue.DefaultValue = CType("""""",Object)
            Me.columnRFPower.DefaultValue = CType(100,Object)
            Me.columnRXFilterLow.DefaultValue = CType(0,Object)
            Me.columnRXFilterHigh.DefaultValue = CType(3000,Object)
            Me.columnSquelchOn.DefaultValue = CType(false,Object)
            Me.columnSquelchLevel.DefaultValue = CType(0,Object)
            ' RTTYmark defaults to 2210 and RTTYshift to 170.
            Me.columnRTTYmark.DefaultValue = CType(2210S,Object)
            Me.columnRTTYshift.DefaultValue = CType(170,Object)
            ' DIGLoffset defaults to 2210 and DIGUoffset to 1500; both are Integer, unlike the
            ' Short RTTYmark.
            Me.columnDIGLoffset.DefaultValue = CType(2210,Object)
            Me.columnDIGUoffset.DefaultValue = CType(1500,Object)
            ' ScanLockout defaults to True, while SquelchOn defaults to False.
            Me.columnScanLockout.DefaultValue = CType(true,Object)
            ' PanadapterBandwidth defaults to a Double literal; TXprofile and MicProfile both
            ' default to the text Default.
            Me.columnPanadapterBandwidth.DefaultValue = CType(0.03936R,Object)
            Me.columnTXprofile.DefaultValue = CType("Default",Object)
            Me.columnMicProfile.DefaultValue = CType("Default",Object)
            ' FavoritesButton defaults to -1. No default is set for Highlight, HighLightColor,
            ' FavoritesBackColor or FavoritesTextColor, which therefore start as DBNull.
            Me.columnFavoritesButton.DefaultValue = CType(- 1,Object)
            Me.columnFavoritesLabel.DefaultValue = CType("""""",Object)
        End Sub
        
        ''' <summary>
        ''' Creates a detached row holding all column defaults and the next Index value. The row is
        ''' not in Rows until AddMemoriesRow or Rows.Add is called. NewRow builds it through
        ''' NewRowFromBuilder, so the cast to MemoriesRow holds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewMemoriesRow() As MemoriesRow
            Return CType(Me.NewRow,MemoriesRow)
        End Function
        
        ''' <summary>
        ''' The base table calls this for the rows it creates, including rows read from XML or
        ''' merged in, so those rows are MemoriesRow instances too.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MemoriesRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class which row type this table holds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MemoriesRow)
        End Function
        
        ''' <summary>
        ''' Calls the base first so the standard RowChanged event fires, then raises the typed event
        ''' only when a handler is attached. The check reads MemoriesRowChangedEvent, the hidden
        ''' delegate field Visual Basic declares for the event. The row is cast to MemoriesRow,
        ''' which holds for rows this table created.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MemoriesRowChangedEvent) Is Nothing) Then
                RaiseEvent MemoriesRowChanged(Me, New MemoriesRowChangeEvent(CType(e.Row,MemoriesRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Runs before a proposed change is applied. The base RowChanging event fires first, then
        ''' the typed one; an exception from a handler of either aborts the change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MemoriesRowChangingEvent) Is Nothing) Then
                RaiseEvent MemoriesRowChanging(Me, New MemoriesRowChangeEvent(CType(e.Row,MemoriesRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after a row has been deleted; the typed event fires only when the
        ''' MemoriesRowDeletedEvent delegate field has a handler.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MemoriesRowDeletedEvent) Is Nothing) Then
                RaiseEvent MemoriesRowDeleted(Me, New MemoriesRowChangeEvent(CType(e.Row,MemoriesRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before a row is deleted, giving handlers of either event a chance to throw and
        ''' keep the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MemoriesRowDeletingEvent) Is Nothing) Then
                RaiseEvent MemoriesRowDeleting(Me, New MemoriesRowChangeEvent(CType(e.Row,MemoriesRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove deletes the row and takes it out of the collection at once, so no Deleted
        ''' row version remains; it raises the deleting and deleted events on the way.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveMemoriesRow(ByVal row As MemoriesRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' The XmlSchemaProvider attribute on the table class names this method. It describes the
        ''' table as zero or more lax wildcards from the XML Schema namespace, which carry the
        ''' inline schema, followed by one required lax wildcard from the diffgram namespace, which
        ''' carries the data, plus two fixed attributes. It then registers the dataset schema in the
        ''' set unless an identical one is already there.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A new dataset instance provides the namespace and the schema text used below; its
            ' constructor builds the fixed schema through InitClass.
            Dim ds As dsSDRMemory6k = New dsSDRMemory6k()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaParticle expresses an unbounded maxOccurs.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 with the default MaxOccurs of 1 requires exactly one diffgram element.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The fixed attribute values name the dataset's namespace and the typed table class,
            ' so a reader can tell which typed table the data belongs to.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "MemoriesDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The duplicate check below uses the same byte-by-byte stream comparison as
            ' GetTypedDataSetSchema.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The dataset schema is written into s1 once; every candidate schema in turn
                    ' overwrites s2.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' A candidate whose byte count differs cannot be identical, so it is
                        ' skipped without rewinding or comparing any bytes.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' ReadByte advances both streams together, so s1.Position counts the
                            ' bytes that matched plus one consumed at a mismatch.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 counts as a match, and the type returns
                            ' without adding the schema a second time.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Both streams are closed even when the early return above is taken.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' No identical schema was registered, so the dataset schema is added to the set before
            ' the type is returned.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MemoriesRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The typed table this row belongs to, cached once in the constructor; every accessor
        ''' reads its DataColumn from this table's *Column properties.
        ''' </summary>
        Private tableMemories As MemoriesDataTable
        
        ''' <summary>
        ''' Friend, so outside code gets rows only through the table's NewRow path, which calls
        ''' NewRowFromBuilder. The builder ties the row to its table before Me.Table is read and
        ''' cast here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMemories = CType(Me.Table,MemoriesDataTable)
        End Sub
        
        ''' <summary>
        ''' Getters for Index, Owner, Group, Name, Frequency and Mode cast without a try block,
        ''' because those columns reject DBNull. Assigning an Index another row already has breaks
        ''' the unique key while the row is in the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Index() As Integer
            Get
                Return CType(Me(Me.tableMemories.IndexColumn),Integer)
            End Get
            Set
                Me(Me.tableMemories.IndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Owner() As String
            Get
                Return CType(Me(Me.tableMemories.OwnerColumn),String)
            End Get
            Set
                Me(Me.tableMemories.OwnerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Group() As String
            Get
                Return CType(Me(Me.tableMemories.GroupColumn),String)
            End Get
            Set
                Me(Me.tableMemories.GroupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Name() As String
            Get
                Return CType(Me(Me.tableMemories.NameColumn),String)
            End Get
            Set
                Me(Me.tableMemories.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Frequency() As Double
            Get
                Return CType(Me(Me.tableMemories.FrequencyColumn),Double)
            End Get
            Set
                Me(Me.tableMemories.FrequencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Mode() As String
            Get
                Return CType(Me(Me.tableMemories.ModeColumn),String)
            End Get
            Set
                Me(Me.tableMemories.ModeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Getters for nullable columns follow one pattern: a DBNull value makes the cast throw
        ''' InvalidCastException, which is rethrown as StrongTypingException naming the column.
        ''' Is_StepNull tests for that state first. Each setter writes through the row indexer, so
        ''' it goes through column type conversion and the table's change events.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _Step() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.StepColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Step' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.StepColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property OffsetDirection() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.OffsetDirectionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OffsetDirection' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.OffsetDirectionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RepeaterOffset() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMemories.RepeaterOffsetColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RepeaterOffset' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.RepeaterOffsetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ToneMode() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.ToneModeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ToneMode' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.ToneModeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ToneValue() As String
            Get
                Try 
                    Return CType(Me(Me.tableMemories.ToneValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ToneValue' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.ToneValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RFPower() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.RFPowerColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RFPower' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.RFPowerColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Highlight has no column default, so on a row from NewMemoriesRow this getter throws
        ''' until a value is set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Highlight() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.HighlightColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Highlight' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.HighlightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property HighLightColor() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.HighLightColorColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'HighLightColor' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.HighLightColorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RXFilterLow() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.RXFilterLowColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RXFilterLow' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.RXFilterLowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RXFilterHigh() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.RXFilterHighColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RXFilterHigh' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.RXFilterHighColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SquelchOn() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMemories.SquelchOnColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SquelchOn' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.SquelchOnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SquelchLevel() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.SquelchLevelColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SquelchLevel' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.SquelchLevelColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RTTYmark() As Short
            Get
                Try 
                    Return CType(Me(Me.tableMemories.RTTYmarkColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RTTYmark' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.RTTYmarkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RTTYshift() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.RTTYshiftColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RTTYshift' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.RTTYshiftColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DIGLoffset() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.DIGLoffsetColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DIGLoffset' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.DIGLoffsetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DIGUoffset() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.DIGUoffsetColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DIGUoffset' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.DIGUoffsetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ScanLockout() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMemories.ScanLockoutColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ScanLockout' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.ScanLockoutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PanadapterBandwidth() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMemories.PanadapterBandwidthColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PanadapterBandwidth' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.PanadapterBandwidthColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' TXprofile, MicProfile and FavoritesLabel check for DBNull first and return String.Empty
        ''' instead of throwing. A caller therefore cannot tell DBNull from an empty stored value
        ''' without IsTXprofileNull or its counterparts.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TXprofile() As String
            Get
                If Me.IsTXprofileNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableMemories.TXprofileColumn),String)
                End If
            End Get
            Set
                Me(Me.tableMemories.TXprofileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MicProfile() As String
            Get
                If Me.IsMicProfileNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableMemories.MicProfileColumn),String)
                End If
            End Get
            Set
                Me(Me.tableMemories.MicProfileColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The default of -1 keeps this getter from throwing on rows from NewMemoriesRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FavoritesButton() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMemories.FavoritesButtonColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FavoritesButton' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.FavoritesButtonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FavoritesLabel() As String
            Get
                If Me.IsFavoritesLabelNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableMemories.FavoritesLabelColumn),String)
                End If
            End Get
            Set
                Me(Me.tableMemories.FavoritesLabelColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' No default is set for this column, so on a row from NewMemoriesRow this getter throws
        ''' StrongTypingException until a value is assigned; FavoritesTextColor behaves the same
        ''' way.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FavoritesBackColor() As String
            Get
                Try 
                    Return CType(Me(Me.tableMemories.FavoritesBackColorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FavoritesBackColor' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.FavoritesBackColorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FavoritesTextColor() As String
            Get
                Try 
                    Return CType(Me(Me.tableMemories.FavoritesTextColorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FavoritesTextColor' in table 'Memories' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMemories.FavoritesTextColorColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each nullable column has a pair of helpers. The Is...Null function checks for DBNull
        ''' through DataRow.IsNull, and the Set...Null method stores Convert.DBNull, after which the
        ''' matching getter throws or, for the three String.Empty columns, returns String.Empty. The
        ''' underscore in this pair follows the _Step property name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_StepNull() As Boolean
            Return Me.IsNull(Me.tableMemories.StepColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_StepNull()
            ' Step allows DBNull because only Index through Mode were marked non-nullable in
            ' InitClass.
            Me(Me.tableMemories.StepColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsOffsetDirectionNull() As Boolean
            Return Me.IsNull(Me.tableMemories.OffsetDirectionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetOffsetDirectionNull()
            Me(Me.tableMemories.OffsetDirectionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRepeaterOffsetNull() As Boolean
            Return Me.IsNull(Me.tableMemories.RepeaterOffsetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRepeaterOffsetNull()
            Me(Me.tableMemories.RepeaterOffsetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsToneModeNull() As Boolean
            Return Me.IsNull(Me.tableMemories.ToneModeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetToneModeNull()
            Me(Me.tableMemories.ToneModeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsToneValueNull() As Boolean
            Return Me.IsNull(Me.tableMemories.ToneValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetToneValueNull()
            Me(Me.tableMemories.ToneValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRFPowerNull() As Boolean
            Return Me.IsNull(Me.tableMemories.RFPowerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRFPowerNull()
            Me(Me.tableMemories.RFPowerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHighlightNull() As Boolean
            Return Me.IsNull(Me.tableMemories.HighlightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHighlightNull()
            Me(Me.tableMemories.HighlightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsHighLightColorNull() As Boolean
            Return Me.IsNull(Me.tableMemories.HighLightColorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetHighLightColorNull()
            Me(Me.tableMemories.HighLightColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRXFilterLowNull() As Boolean
            Return Me.IsNull(Me.tableMemories.RXFilterLowColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRXFilterLowNull()
            Me(Me.tableMemories.RXFilterLowColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRXFilterHighNull() As Boolean
            Return Me.IsNull(Me.tableMemories.RXFilterHighColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRXFilterHighNull()
            Me(Me.tableMemories.RXFilterHighColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSquelchOnNull() As Boolean
            Return Me.IsNull(Me.tableMemories.SquelchOnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSquelchOnNull()
            Me(Me.tableMemories.SquelchOnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSquelchLevelNull() As Boolean
            Return Me.IsNull(Me.tableMemories.SquelchLevelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSquelchLevelNull()
            Me(Me.tableMemories.SquelchLevelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRTTYmarkNull() As Boolean
            Return Me.IsNull(Me.tableMemories.RTTYmarkColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRTTYmarkNull()
            Me(Me.tableMemories.RTTYmarkColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRTTYshiftNull() As Boolean
            Return Me.IsNull(Me.tableMemories.RTTYshiftColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRTTYshiftNull()
            Me(Me.tableMemories.RTTYshiftColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDIGLoffsetNull() As Boolean
            Return Me.IsNull(Me.tableMemories.DIGLoffsetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDIGLoffsetNull()
            Me(Me.tableMemories.DIGLoffsetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsDIGUoffsetNull() As Boolean
            Return Me.IsNull(Me.tableMemories.DIGUoffsetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetDIGUoffsetNull()
            Me(Me.tableMemories.DIGUoffsetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsScanLockoutNull() As Boolean
            Return Me.IsNull(Me.tableMemories.ScanLockoutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetScanLockoutNull()
            Me(Me.tableMemories.ScanLockoutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsPanadapterBandwidthNull() As Boolean
            Return Me.IsNull(Me.tableMemories.PanadapterBandwidthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetPanadapterBandwidthNull()
            Me(Me.tableMemories.PanadapterBandwidthColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The TXprofile getter calls this function to decide whether to return String.Empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsTXprofileNull() As Boolean
            Return Me.IsNull(Me.tableMemories.TXprofileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetTXprofileNull()
            Me(Me.tableMemories.TXprofileColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The MicProfile getter uses this check the same way.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsMicProfileNull() As Boolean
            Return Me.IsNull(Me.tableMemories.MicProfileColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetMicProfileNull()
            Me(Me.tableMemories.MicProfileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFavoritesButtonNull() As Boolean
            Return Me.IsNull(Me.tableMemories.FavoritesButtonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFavoritesButtonNull()
            Me(Me.tableMemories.FavoritesButtonColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The FavoritesLabel getter uses this check to return String.Empty for DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFavoritesLabelNull() As Boolean
            Return Me.IsNull(Me.tableMemories.FavoritesLabelColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFavoritesLabelNull()
            Me(Me.tableMemories.FavoritesLabelColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFavoritesBackColorNull() As Boolean
            Return Me.IsNull(Me.tableMemories.FavoritesBackColorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFavoritesBackColorNull()
            Me(Me.tableMemories.FavoritesBackColorColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFavoritesTextColorNull() As Boolean
            Return Me.IsNull(Me.tableMemories.FavoritesTextColorColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFavoritesTextColorNull()
            Me(Me.tableMemories.FavoritesTextColorColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
    Public Class MemoriesRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row and action are set once in the constructor and exposed only through read-only
        ''' properties.
        ''' </summary>
        Private eventRow As MemoriesRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' The table's On* overrides build this with the row cast to MemoriesRow and the action
        ''' from the base event, for example Add when AddMemoriesRow inserts a row or Delete when
        ''' RemoveMemoriesRow removes one.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub New(ByVal row As MemoriesRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Row() As MemoriesRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Tells handlers which kind of change raised the event, such as Add, Change or Delete, so
        ''' a single handler can serve several events.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
