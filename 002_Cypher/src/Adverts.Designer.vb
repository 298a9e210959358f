'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Adverts"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class Adverts
    Inherits Global.System.Data.DataSet
    
    Private tableWBinary As WBinaryDataTable
    
    Private tableWBinary1 As WBinary1DataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("WBinary")) Is Nothing) Then
                MyBase.Tables.Add(New WBinaryDataTable(ds.Tables("WBinary")))
            End If
            If (Not (ds.Tables("WBinary1")) Is Nothing) Then
                MyBase.Tables.Add(New WBinary1DataTable(ds.Tables("WBinary1")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property WBinary() As WBinaryDataTable
        Get
            Return Me.tableWBinary
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property WBinary1() As WBinary1DataTable
        Get
            Return Me.tableWBinary1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As Adverts = CType(MyBase.Clone,Adverts)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("WBinary")) Is Nothing) Then
                MyBase.Tables.Add(New WBinaryDataTable(ds.Tables("WBinary")))
            End If
            If (Not (ds.Tables("WBinary1")) Is Nothing) Then
                MyBase.Tables.Add(New WBinary1DataTable(ds.Tables("WBinary1")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableWBinary = CType(MyBase.Tables("WBinary"),WBinaryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableWBinary) Is Nothing) Then
                Me.tableWBinary.InitVars
            End If
        End If
        Me.tableWBinary1 = CType(MyBase.Tables("WBinary1"),WBinary1DataTable)
        If (initTable = true) Then
            If (Not (Me.tableWBinary1) Is Nothing) Then
                Me.tableWBinary1.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "Adverts"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/Binary.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableWBinary = New WBinaryDataTable()
        MyBase.Tables.Add(Me.tableWBinary)
        Me.tableWBinary1 = New WBinary1DataTable()
        MyBase.Tables.Add(Me.tableWBinary1)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeWBinary() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeWBinary1() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As Adverts = New Adverts()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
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
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub WBinaryRowChangeEventHandler(ByVal sender As Object, ByVal e As WBinaryRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub WBinary1RowChangeEventHandler(ByVal sender As Object, ByVal e As WBinary1RowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class WBinaryDataTable
        Inherits Global.System.Data.TypedTableBase(Of WBinaryRow)
        
        Private column01Advert As Global.System.Data.DataColumn
        
        Private column01AdvertURL As Global.System.Data.DataColumn
        
        Private column02Advert As Global.System.Data.DataColumn
        
        Private column02AdvertURL As Global.System.Data.DataColumn
        
        Private column03Advert As Global.System.Data.DataColumn
        
        Private column03AdvertURL As Global.System.Data.DataColumn
        
        Private column04Advert As Global.System.Data.DataColumn
        
        Private column04AdvertURL As Global.System.Data.DataColumn
        
        Private column05Advert As Global.System.Data.DataColumn
        
        Private column05AdvertURL As Global.System.Data.DataColumn
        
        Private column06Advert As Global.System.Data.DataColumn
        
        Private column06AdvertURL As Global.System.Data.DataColumn
        
        Private column07Advert As Global.System.Data.DataColumn
        
        Private column07AdvertURL As Global.System.Data.DataColumn
        
        Private column08Advert As Global.System.Data.DataColumn
        
        Private column08AdvertURL As Global.System.Data.DataColumn
        
        Private column09Advert As Global.System.Data.DataColumn
        
        Private column09AdvertURL As Global.System.Data.DataColumn
        
        Private column10Advert As Global.System.Data.DataColumn
        
        Private column10AdvertURL As Global.System.Data.DataColumn
        
        Private column11Advert As Global.System.Data.DataColumn
        
        Private column11AdvertURL As Global.System.Data.DataColumn
        
        Private column12Advert As Global.System.Data.DataColumn
        
        Private column12AdvertURL As Global.System.Data.DataColumn
        
        Private column13Advert As Global.System.Data.DataColumn
        
        Private column13AdvertURL As Global.System.Data.DataColumn
        
        Private column14Advert As Global.System.Data.DataColumn
        
        Private column14AdvertURL As Global.System.Data.DataColumn
        
        Private column15Advert As Global.System.Data.DataColumn
        
        Private column15AdvertURL As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "WBinary"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _01AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column01Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _01AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column01AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _02AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column02Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _02AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column02AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _03AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column03Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _03AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column03AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _04AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column04Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _04AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column04AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _05AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column05Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _05AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column05AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _06AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column06Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _06AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column06AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _07AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column07Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _07AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column07AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _08AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column08Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _08AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column08AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _09AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column09Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _09AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column09AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _10AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column10Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _10AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column10AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _11AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column11Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _11AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column11AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _12AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column12Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _12AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column12AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _13AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column13Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _13AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column13AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _14AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column14Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _14AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column14AdvertURL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _15AdvertColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column15Advert
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _15AdvertURLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column15AdvertURL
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As WBinaryRow
            Get
                Return CType(Me.Rows(index),WBinaryRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WBinaryRowChanging As WBinaryRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WBinaryRowChanged As WBinaryRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WBinaryRowDeleting As WBinaryRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WBinaryRowDeleted As WBinaryRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddWBinaryRow(ByVal row As WBinaryRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddWBinaryRow( _
                    ByVal _01Advert() As Byte,  _
                    ByVal _01AdvertURL As String,  _
                    ByVal _02Advert() As Byte,  _
                    ByVal _02AdvertURL As String,  _
                    ByVal _03Advert() As Byte,  _
                    ByVal _03AdvertURL As String,  _
                    ByVal _04Advert() As Byte,  _
                    ByVal _04AdvertURL As String,  _
                    ByVal _05Advert() As Byte,  _
                    ByVal _05AdvertURL As String,  _
                    ByVal _06Advert() As Byte,  _
                    ByVal _06AdvertURL As String,  _
                    ByVal _07Advert() As Byte,  _
                    ByVal _07AdvertURL As String,  _
                    ByVal _08Advert() As Byte,  _
                    ByVal _08AdvertURL As String,  _
                    ByVal _09Advert() As Byte,  _
                    ByVal _09AdvertURL As String,  _
                    ByVal _10Advert() As Byte,  _
                    ByVal _10AdvertURL As String,  _
                    ByVal _11Advert() As Byte,  _
                    ByVal _11AdvertURL As String,  _
                    ByVal _12Advert() As Byte,  _
                    ByVal _12AdvertURL As String,  _
                    ByVal _13Advert() As Byte,  _
                    ByVal _13AdvertURL As String,  _
                    ByVal _14Advert() As Byte,  _
                    ByVal _14AdvertURL As String,  _
                    ByVal _15Advert() As Byte,  _
                    ByVal _15AdvertURL As String) As WBinaryRow
            Dim rowWBinaryRow As WBinaryRow = CType(Me.NewRow,WBinaryRow)
            Dim columnValuesArray() As Object = New Object() {_01Advert, _01AdvertURL, _02Advert, _02AdvertURL, _03Advert, _03AdvertURL, _04Advert, _04AdvertURL, _05Advert, _05AdvertURL, _06Advert, _06AdvertURL, _07Advert, _07AdvertURL, _08Advert, _08AdvertURL, _09Advert, _09AdvertURL, _10Advert, _10AdvertURL, _11Advert, _11AdvertURL, _12Advert, _12AdvertURL, _13Advert, _13AdvertURL, _14Advert, _14AdvertURL, _15Advert, _15AdvertURL}
            rowWBinaryRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowWBinaryRow)
            Return rowWBinaryRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As WBinaryDataTable = CType(MyBase.Clone,WBinaryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New WBinaryDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.column01Advert = MyBase.Columns("01Advert")
            Me.column01AdvertURL = MyBase.Columns("01AdvertURL")
            Me.column02Advert = MyBase.Columns("02Advert")
            Me.column02AdvertURL = MyBase.Columns("02AdvertURL")
            Me.column03Advert = MyBase.Columns("03Advert")
            Me.column03AdvertURL = MyBase.Columns("03AdvertURL")
            Me.column04Advert = MyBase.Columns("04Advert")
            Me.column04AdvertURL = MyBase.Columns("04AdvertURL")
            Me.column05Advert = MyBase.Columns("05Advert")
            Me.column05AdvertURL = MyBase.Columns("05AdvertURL")
            Me.column06Advert = MyBase.Columns("06Advert")
            Me.column06AdvertURL = MyBase.Columns("06AdvertURL")
            Me.column07Advert = MyBase.Columns("07Advert")
            Me.column07AdvertURL = MyBase.Columns("07AdvertURL")
            Me.column08Advert = MyBase.Columns("08Advert")
            Me.column08AdvertURL = MyBase.Columns("08AdvertURL")
            Me.column09Advert = MyBase.Columns("09Advert")
            Me.column09AdvertURL = MyBase.Columns("09AdvertURL")
            Me.column10Advert = MyBase.Columns("10Advert")
            Me.column10AdvertURL = MyBase.Columns("10AdvertURL")
            Me.column11Advert = MyBase.Columns("11Advert")
            Me.column11AdvertURL = MyBase.Columns("11AdvertURL")
            Me.column12Advert = MyBase.Columns("12Advert")
            Me.column12AdvertURL = MyBase.Columns("12AdvertURL")
            Me.column13Advert = MyBase.Columns("13Advert")
            Me.column13AdvertURL = MyBase.Columns("13AdvertURL")
            Me.column14Advert = MyBase.Columns("14Advert")
            Me.column14AdvertURL = MyBase.Columns("14AdvertURL")
            Me.column15Advert = MyBase.Columns("15Advert")
            Me.column15AdvertURL = MyBase.Columns("15AdvertURL")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.column01Advert = New Global.System.Data.DataColumn("01Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column01Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column01Advert")
            Me.column01Advert.ExtendedProperties.Add("Generator_UserColumnName", "01Advert")
            MyBase.Columns.Add(Me.column01Advert)
            Me.column01AdvertURL = New Global.System.Data.DataColumn("01AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column01AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column01AdvertURL")
            Me.column01AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "01AdvertURL")
            MyBase.Columns.Add(Me.column01AdvertURL)
            Me.column02Advert = New Global.System.Data.DataColumn("02Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column02Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column02Advert")
            Me.column02Advert.ExtendedProperties.Add("Generator_UserColumnName", "02Advert")
            MyBase.Columns.Add(Me.column02Advert)
            Me.column02AdvertURL = New Global.System.Data.DataColumn("02AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column02AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column02AdvertURL")
            Me.column02AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "02AdvertURL")
            MyBase.Columns.Add(Me.column02AdvertURL)
            Me.column03Advert = New Global.System.Data.DataColumn("03Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column03Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column03Advert")
            Me.column03Advert.ExtendedProperties.Add("Generator_UserColumnName", "03Advert")
            MyBase.Columns.Add(Me.column03Advert)
            Me.column03AdvertURL = New Global.System.Data.DataColumn("03AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column03AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column03AdvertURL")
            Me.column03AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "03AdvertURL")
            MyBase.Columns.Add(Me.column03AdvertURL)
            Me.column04Advert = New Global.System.Data.DataColumn("04Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column04Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column04Advert")
            Me.column04Advert.ExtendedProperties.Add("Generator_UserColumnName", "04Advert")
            MyBase.Columns.Add(Me.column04Advert)
            Me.column04AdvertURL = New Global.System.Data.DataColumn("04AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column04AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column04AdvertURL")
            Me.column04AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "04AdvertURL")
            MyBase.Columns.Add(Me.column04AdvertURL)
            Me.column05Advert = New Global.System.Data.DataColumn("05Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column05Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column05Advert")
            Me.column05Advert.ExtendedProperties.Add("Generator_UserColumnName", "05Advert")
            MyBase.Columns.Add(Me.column05Advert)
            Me.column05AdvertURL = New Global.System.Data.DataColumn("05AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column05AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column05AdvertURL")
            Me.column05AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "05AdvertURL")
            MyBase.Columns.Add(Me.column05AdvertURL)
            Me.column06Advert = New Global.System.Data.DataColumn("06Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column06Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column06Advert")
            Me.column06Advert.ExtendedProperties.Add("Generator_UserColumnName", "06Advert")
            MyBase.Columns.Add(Me.column06Advert)
            Me.column06AdvertURL = New Global.System.Data.DataColumn("06AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column06AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column06AdvertURL")
            Me.column06AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "06AdvertURL")
            MyBase.Columns.Add(Me.column06AdvertURL)
            Me.column07Advert = New Global.System.Data.DataColumn("07Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column07Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column07Advert")
            Me.column07Advert.ExtendedProperties.Add("Generator_UserColumnName", "07Advert")
            MyBase.Columns.Add(Me.column07Advert)
            Me.column07AdvertURL = New Global.System.Data.DataColumn("07AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column07AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column07AdvertURL")
            Me.column07AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "07AdvertURL")
            MyBase.Columns.Add(Me.column07AdvertURL)
            Me.column08Advert = New Global.System.Data.DataColumn("08Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column08Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column08Advert")
            Me.column08Advert.ExtendedProperties.Add("Generator_UserColumnName", "08Advert")
            MyBase.Columns.Add(Me.column08Advert)
            Me.column08AdvertURL = New Global.System.Data.DataColumn("08AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column08AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column08AdvertURL")
            Me.column08AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "08AdvertURL")
            MyBase.Columns.Add(Me.column08AdvertURL)
            Me.column09Advert = New Global.System.Data.DataColumn("09Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column09Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column09Advert")
            Me.column09Advert.ExtendedProperties.Add("Generator_UserColumnName", "09Advert")
            MyBase.Columns.Add(Me.column09Advert)
            Me.column09AdvertURL = New Global.System.Data.DataColumn("09AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column09AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column09AdvertURL")
            Me.column09AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "09AdvertURL")
            MyBase.Columns.Add(Me.column09AdvertURL)
            Me.column10Advert = New Global.System.Data.DataColumn("10Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column10Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column10Advert")
            Me.column10Advert.ExtendedProperties.Add("Generator_UserColumnName", "10Advert")
            MyBase.Columns.Add(Me.column10Advert)
            Me.column10AdvertURL = New Global.System.Data.DataColumn("10AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column10AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column10AdvertURL")
            Me.column10AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "10AdvertURL")
            MyBase.Columns.Add(Me.column10AdvertURL)
            Me.column11Advert = New Global.System.Data.DataColumn("11Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column11Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column11Advert")
            Me.column11Advert.ExtendedProperties.Add("Generator_UserColumnName", "11Advert")
            MyBase.Columns.Add(Me.column11Advert)
            Me.column11AdvertURL = New Global.System.Data.DataColumn("11AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column11AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column11AdvertURL")
            Me.column11AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "11AdvertURL")
            MyBase.Columns.Add(Me.column11AdvertURL)
            Me.column12Advert = New Global.System.Data.DataColumn("12Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column12Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column12Advert")
            Me.column12Advert.ExtendedProperties.Add("Generator_UserColumnName", "12Advert")
            MyBase.Columns.Add(Me.column12Advert)
            Me.column12AdvertURL = New Global.System.Data.DataColumn("12AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column12AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column12AdvertURL")
            Me.column12AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "12AdvertURL")
            MyBase.Columns.Add(Me.column12AdvertURL)
            Me.column13Advert = New Global.System.Data.DataColumn("13Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column13Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column13Advert")
            Me.column13Advert.ExtendedProperties.Add("Generator_UserColumnName", "13Advert")
            MyBase.Columns.Add(Me.column13Advert)
            Me.column13AdvertURL = New Global.System.Data.DataColumn("13AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column13AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column13AdvertURL")
            Me.column13AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "13AdvertURL")
            MyBase.Columns.Add(Me.column13AdvertURL)
            Me.column14Advert = New Global.System.Data.DataColumn("14Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column14Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column14Advert")
            Me.column14Advert.ExtendedProperties.Add("Generator_UserColumnName", "14Advert")
            MyBase.Columns.Add(Me.column14Advert)
            Me.column14AdvertURL = New Global.System.Data.DataColumn("14AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column14AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column14AdvertURL")
            Me.column14AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "14AdvertURL")
            MyBase.Columns.Add(Me.column14AdvertURL)
            Me.column15Advert = New Global.System.Data.DataColumn("15Advert", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column15Advert.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column15Advert")
            Me.column15Advert.ExtendedProperties.Add("Generator_UserColumnName", "15Advert")
            MyBase.Columns.Add(Me.column15Advert)
            Me.column15AdvertURL = New Global.System.Data.DataColumn("15AdvertURL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column15AdvertURL.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column15AdvertURL")
            Me.column15AdvertURL.ExtendedProperties.Add("Generator_UserColumnName", "15AdvertURL")
            MyBase.Columns.Add(Me.column15AdvertURL)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewWBinaryRow() As WBinaryRow
            Return CType(Me.NewRow,WBinaryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New WBinaryRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(WBinaryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.WBinaryRowChangedEvent) Is Nothing) Then
                RaiseEvent WBinaryRowChanged(Me, New WBinaryRowChangeEvent(CType(e.Row,WBinaryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.WBinaryRowChangingEvent) Is Nothing) Then
                RaiseEvent WBinaryRowChanging(Me, New WBinaryRowChangeEvent(CType(e.Row,WBinaryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.WBinaryRowDeletedEvent) Is Nothing) Then
                RaiseEvent WBinaryRowDeleted(Me, New WBinaryRowChangeEvent(CType(e.Row,WBinaryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.WBinaryRowDeletingEvent) Is Nothing) Then
                RaiseEvent WBinaryRowDeleting(Me, New WBinaryRowChangeEvent(CType(e.Row,WBinaryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveWBinaryRow(ByVal row As WBinaryRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Adverts = New Adverts()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "WBinaryDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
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
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class WBinary1DataTable
        Inherits Global.System.Data.TypedTableBase(Of WBinary1Row)
        
        Private column01Advert1 As Global.System.Data.DataColumn
        
        Private column01AdvertURL1 As Global.System.Data.DataColumn
        
        Private column02Advert1 As Global.System.Data.DataColumn
        
        Private column02AdvertURL1 As Global.System.Data.DataColumn
        
        Private column03Advert1 As Global.System.Data.DataColumn
        
        Private column03AdvertURL1 As Global.System.Data.DataColumn
        
        Private column04Advert1 As Global.System.Data.DataColumn
        
        Private column04AdvertURL1 As Global.System.Data.DataColumn
        
        Private column05Advert1 As Global.System.Data.DataColumn
        
        Private column05AdvertURL1 As Global.System.Data.DataColumn
        
        Private column06Advert1 As Global.System.Data.DataColumn
        
        Private column06AdvertURL1 As Global.System.Data.DataColumn
        
        Private column07Advert1 As Global.System.Data.DataColumn
        
        Private column07AdvertURL1 As Global.System.Data.DataColumn
        
        Private column08Advert1 As Global.System.Data.DataColumn
        
        Private column08AdvertURL1 As Global.System.Data.DataColumn
        
        Private column09Advert1 As Global.System.Data.DataColumn
        
        Private column09AdvertURL1 As Global.System.Data.DataColumn
        
        Private column10Advert1 As Global.System.Data.DataColumn
        
        Private column10AdvertURL1 As Global.System.Data.DataColumn
        
        Private column11Advert1 As Global.System.Data.DataColumn
        
        Private column11AdvertURL1 As Global.System.Data.DataColumn
        
        Private column12Advert1 As Global.System.Data.DataColumn
        
        Private column12AdvertURL1 As Global.System.Data.DataColumn
        
        Private column13Advert1 As Global.System.Data.DataColumn
        
        Private column13AdvertURL1 As Global.System.Data.DataColumn
        
        Private column14Advert1 As Global.System.Data.DataColumn
        
        Private column14AdvertURL1 As Global.System.Data.DataColumn
        
        Private column15Advert1 As Global.System.Data.DataColumn
        
        Private column15AdvertURL1 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "WBinary1"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _01Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column01Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _01AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column01AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _02Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column02Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _02AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column02AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _03Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column03Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _03AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column03AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _04Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column04Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _04AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column04AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _05Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column05Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _05AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column05AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _06Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column06Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _06AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column06AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _07Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column07Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _07AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column07AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _08Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column08Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _08AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column08AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _09Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column09Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _09AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column09AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _10Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column10Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _10AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column10AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _11Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column11Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _11AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column11AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _12Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column12Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _12AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column12AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _13Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column13Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _13AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column13AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _14Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column14Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _14AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column14AdvertURL1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _15Advert1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column15Advert1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _15AdvertURL1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column15AdvertURL1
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As WBinary1Row
            Get
                Return CType(Me.Rows(index),WBinary1Row)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WBinary1RowChanging As WBinary1RowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WBinary1RowChanged As WBinary1RowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WBinary1RowDeleting As WBinary1RowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event WBinary1RowDeleted As WBinary1RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddWBinary1Row(ByVal row As WBinary1Row)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddWBinary1Row( _
                    ByVal _01Advert1() As Byte,  _
                    ByVal _01AdvertURL1 As String,  _
                    ByVal _02Advert1() As Byte,  _
                    ByVal _02AdvertURL1 As String,  _
                    ByVal _03Advert1() As Byte,  _
                    ByVal _03AdvertURL1 As String,  _
                    ByVal _04Advert1() As Byte,  _
                    ByVal _04AdvertURL1 As String,  _
                    ByVal _05Advert1() As Byte,  _
                    ByVal _05AdvertURL1 As String,  _
                    ByVal _06Advert1() As Byte,  _
                    ByVal _06AdvertURL1 As String,  _
                    ByVal _07Advert1() As Byte,  _
                    ByVal _07AdvertURL1 As String,  _
                    ByVal _08Advert1() As Byte,  _
                    ByVal _08AdvertURL1 As String,  _
                    ByVal _09Advert1() As Byte,  _
                    ByVal _09AdvertURL1 As String,  _
                    ByVal _10Advert1() As Byte,  _
                    ByVal _10AdvertURL1 As String,  _
                    ByVal _11Advert1() As Byte,  _
                    ByVal _11AdvertURL1 As String,  _
                    ByVal _12Advert1() As Byte,  _
                    ByVal _12AdvertURL1 As String,  _
                    ByVal _13Advert1() As Byte,  _
                    ByVal _13AdvertURL1 As String,  _
                    ByVal _14Advert1() As Byte,  _
                    ByVal _14AdvertURL1 As String,  _
                    ByVal _15Advert1() As Byte,  _
                    ByVal _15AdvertURL1 As String) As WBinary1Row
            Dim rowWBinary1Row As WBinary1Row = CType(Me.NewRow,WBinary1Row)
            Dim columnValuesArray() As Object = New Object() {_01Advert1, _01AdvertURL1, _02Advert1, _02AdvertURL1, _03Advert1, _03AdvertURL1, _04Advert1, _04AdvertURL1, _05Advert1, _05AdvertURL1, _06Advert1, _06AdvertURL1, _07Advert1, _07AdvertURL1, _08Advert1, _08AdvertURL1, _09Advert1, _09AdvertURL1, _10Advert1, _10AdvertURL1, _11Advert1, _11AdvertURL1, _12Advert1, _12AdvertURL1, _13Advert1, _13AdvertURL1, _14Advert1, _14AdvertURL1, _15Advert1, _15AdvertURL1}
            rowWBinary1Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowWBinary1Row)
            Return rowWBinary1Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As WBinary1DataTable = CType(MyBase.Clone,WBinary1DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New WBinary1DataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.column01Advert1 = MyBase.Columns("01Advert1")
            Me.column01AdvertURL1 = MyBase.Columns("01AdvertURL1")
            Me.column02Advert1 = MyBase.Columns("02Advert1")
            Me.column02AdvertURL1 = MyBase.Columns("02AdvertURL1")
            Me.column03Advert1 = MyBase.Columns("03Advert1")
            Me.column03AdvertURL1 = MyBase.Columns("03AdvertURL1")
            Me.column04Advert1 = MyBase.Columns("04Advert1")
            Me.column04AdvertURL1 = MyBase.Columns("04AdvertURL1")
            Me.column05Advert1 = MyBase.Columns("05Advert1")
            Me.column05AdvertURL1 = MyBase.Columns("05AdvertURL1")
            Me.column06Advert1 = MyBase.Columns("06Advert1")
            Me.column06AdvertURL1 = MyBase.Columns("06AdvertURL1")
            Me.column07Advert1 = MyBase.Columns("07Advert1")
            Me.column07AdvertURL1 = MyBase.Columns("07AdvertURL1")
            Me.column08Advert1 = MyBase.Columns("08Advert1")
            Me.column08AdvertURL1 = MyBase.Columns("08AdvertURL1")
            Me.column09Advert1 = MyBase.Columns("09Advert1")
            Me.column09AdvertURL1 = MyBase.Columns("09AdvertURL1")
            Me.column10Advert1 = MyBase.Columns("10Advert1")
            Me.column10AdvertURL1 = MyBase.Columns("10AdvertURL1")
            Me.column11Advert1 = MyBase.Columns("11Advert1")
            Me.column11AdvertURL1 = MyBase.Columns("11AdvertURL1")
            Me.column12Advert1 = MyBase.Columns("12Advert1")
            Me.column12AdvertURL1 = MyBase.Columns("12AdvertURL1")
            Me.column13Advert1 = MyBase.Columns("13Advert1")
            Me.column13AdvertURL1 = MyBase.Columns("13AdvertURL1")
            Me.column14Advert1 = MyBase.Columns("14Advert1")
            Me.column14AdvertURL1 = MyBase.Columns("14AdvertURL1")
            Me.column15Advert1 = MyBase.Columns("15Advert1")
            Me.column15AdvertURL1 = MyBase.Columns("15AdvertURL1")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.column01Advert1 = New Global.System.Data.DataColumn("01Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column01Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column01Advert1")
            Me.column01Advert1.ExtendedProperties.Add("Generator_UserColumnName", "01Advert1")
            MyBase.Columns.Add(Me.column01Advert1)
            Me.column01AdvertURL1 = New Global.System.Data.DataColumn("01AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column01AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column01AdvertURL1")
            Me.column01AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "01AdvertURL1")
            MyBase.Columns.Add(Me.column01AdvertURL1)
            Me.column02Advert1 = New Global.System.Data.DataColumn("02Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column02Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column02Advert1")
            Me.column02Advert1.ExtendedProperties.Add("Generator_UserColumnName", "02Advert1")
            MyBase.Columns.Add(Me.column02Advert1)
            Me.column02AdvertURL1 = New Global.System.Data.DataColumn("02AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column02AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column02AdvertURL1")
            Me.column02AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "02AdvertURL1")
            MyBase.Columns.Add(Me.column02AdvertURL1)
            Me.column03Advert1 = New Global.System.Data.DataColumn("03Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column03Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column03Advert1")
            Me.column03Advert1.ExtendedProperties.Add("Generator_UserColumnName", "03Advert1")
            MyBase.Columns.Add(Me.column03Advert1)
            Me.column03AdvertURL1 = New Global.System.Data.DataColumn("03AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column03AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column03AdvertURL1")
            Me.column03AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "03AdvertURL1")
            MyBase.Columns.Add(Me.column03AdvertURL1)
            Me.column04Advert1 = New Global.System.Data.DataColumn("04Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column04Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column04Advert1")
            Me.column04Advert1.ExtendedProperties.Add("Generator_UserColumnName", "04Advert1")
            MyBase.Columns.Add(Me.column04Advert1)
            Me.column04AdvertURL1 = New Global.System.Data.DataColumn("04AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column04AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column04AdvertURL1")
            Me.column04AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "04AdvertURL1")
            MyBase.Columns.Add(Me.column04AdvertURL1)
            Me.column05Advert1 = New Global.System.Data.DataColumn("05Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column05Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column05Advert1")
            Me.column05Advert1.ExtendedProperties.Add("Generator_UserColumnName", "05Advert1")
            MyBase.Columns.Add(Me.column05Advert1)
            Me.column05AdvertURL1 = New Global.System.Data.DataColumn("05AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column05AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column05AdvertURL1")
            Me.column05AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "05AdvertURL1")
            MyBase.Columns.Add(Me.column05AdvertURL1)
            Me.column06Advert1 = New Global.System.Data.DataColumn("06Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column06Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column06Advert1")
            Me.column06Advert1.ExtendedProperties.Add("Generator_UserColumnName", "06Advert1")
            MyBase.Columns.Add(Me.column06Advert1)
            Me.column06AdvertURL1 = New Global.System.Data.DataColumn("06AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column06AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column06AdvertURL1")
            Me.column06AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "06AdvertURL1")
            MyBase.Columns.Add(Me.column06AdvertURL1)
            Me.column07Advert1 = New Global.System.Data.DataColumn("07Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column07Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column07Advert1")
            Me.column07Advert1.ExtendedProperties.Add("Generator_UserColumnName", "07Advert1")
            MyBase.Columns.Add(Me.column07Advert1)
            Me.column07AdvertURL1 = New Global.System.Data.DataColumn("07AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column07AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column07AdvertURL1")
            Me.column07AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "07AdvertURL1")
            MyBase.Columns.Add(Me.column07AdvertURL1)
            Me.column08Advert1 = New Global.System.Data.DataColumn("08Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column08Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column08Advert1")
            Me.column08Advert1.ExtendedProperties.Add("Generator_UserColumnName", "08Advert1")
            MyBase.Columns.Add(Me.column08Advert1)
            Me.column08AdvertURL1 = New Global.System.Data.DataColumn("08AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column08AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column08AdvertURL1")
            Me.column08AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "08AdvertURL1")
            MyBase.Columns.Add(Me.column08AdvertURL1)
            Me.column09Advert1 = New Global.System.Data.DataColumn("09Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column09Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column09Advert1")
            Me.column09Advert1.ExtendedProperties.Add("Generator_UserColumnName", "09Advert1")
            MyBase.Columns.Add(Me.column09Advert1)
            Me.column09AdvertURL1 = New Global.System.Data.DataColumn("09AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column09AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column09AdvertURL1")
            Me.column09AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "09AdvertURL1")
            MyBase.Columns.Add(Me.column09AdvertURL1)
            Me.column10Advert1 = New Global.System.Data.DataColumn("10Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column10Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column10Advert1")
            Me.column10Advert1.ExtendedProperties.Add("Generator_UserColumnName", "10Advert1")
            MyBase.Columns.Add(Me.column10Advert1)
            Me.column10AdvertURL1 = New Global.System.Data.DataColumn("10AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column10AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column10AdvertURL1")
            Me.column10AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "10AdvertURL1")
            MyBase.Columns.Add(Me.column10AdvertURL1)
            Me.column11Advert1 = New Global.System.Data.DataColumn("11Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column11Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column11Advert1")
            Me.column11Advert1.ExtendedProperties.Add("Generator_UserColumnName", "11Advert1")
            MyBase.Columns.Add(Me.column11Advert1)
            Me.column11AdvertURL1 = New Global.System.Data.DataColumn("11AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column11AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column11AdvertURL1")
            Me.column11AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "11AdvertURL1")
            MyBase.Columns.Add(Me.column11AdvertURL1)
            Me.column12Advert1 = New Global.System.Data.DataColumn("12Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column12Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column12Advert1")
            Me.column12Advert1.ExtendedProperties.Add("Generator_UserColumnName", "12Advert1")
            MyBase.Columns.Add(Me.column12Advert1)
            Me.column12AdvertURL1 = New Global.System.Data.DataColumn("12AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column12AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column12AdvertURL1")
            Me.column12AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "12AdvertURL1")
            MyBase.Columns.Add(Me.column12AdvertURL1)
            Me.column13Advert1 = New Global.System.Data.DataColumn("13Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column13Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column13Advert1")
            Me.column13Advert1.ExtendedProperties.Add("Generator_UserColumnName", "13Advert1")
            MyBase.Columns.Add(Me.column13Advert1)
            Me.column13AdvertURL1 = New Global.System.Data.DataColumn("13AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column13AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column13AdvertURL1")
            Me.column13AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "13AdvertURL1")
            MyBase.Columns.Add(Me.column13AdvertURL1)
            Me.column14Advert1 = New Global.System.Data.DataColumn("14Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column14Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column14Advert1")
            Me.column14Advert1.ExtendedProperties.Add("Generator_UserColumnName", "14Advert1")
            MyBase.Columns.Add(Me.column14Advert1)
            Me.column14AdvertURL1 = New Global.System.Data.DataColumn("14AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column14AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column14AdvertURL1")
            Me.column14AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "14AdvertURL1")
            MyBase.Columns.Add(Me.column14AdvertURL1)
            Me.column15Advert1 = New Global.System.Data.DataColumn("15Advert1", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            Me.column15Advert1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column15Advert1")
            Me.column15Advert1.ExtendedProperties.Add("Generator_UserColumnName", "15Advert1")
            MyBase.Columns.Add(Me.column15Advert1)
            Me.column15AdvertURL1 = New Global.System.Data.DataColumn("15AdvertURL1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column15AdvertURL1.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column15AdvertURL1")
            Me.column15AdvertURL1.ExtendedProperties.Add("Generator_UserColumnName", "15AdvertURL1")
            MyBase.Columns.Add(Me.column15AdvertURL1)
            Me.column01Advert1.Caption = "01Advert"
            Me.column01AdvertURL1.Caption = "01AdvertURL"
            Me.column02Advert1.Caption = "02Advert"
            Me.column02AdvertURL1.Caption = "02AdvertURL"
            Me.column03Advert1.Caption = "03Advert"
            Me.column03AdvertURL1.Caption = "03AdvertURL"
            Me.column04Advert1.Caption = "04Advert"
            Me.column04AdvertURL1.Caption = "04AdvertURL"
            Me.column05Advert1.Caption = "05Advert"
            Me.column05AdvertURL1.Caption = "05AdvertURL"
            Me.column06Advert1.Caption = "06Advert"
            Me.column06AdvertURL1.Caption = "06AdvertURL"
            Me.column07Advert1.Caption = "07Advert"
            Me.column07AdvertURL1.Caption = "07AdvertURL"
            Me.column08Advert1.Caption = "08Advert"
            Me.column08AdvertURL1.Caption = "08AdvertURL"
            Me.column09Advert1.Caption = "09Advert"
            Me.column09AdvertURL1.Caption = "09AdvertURL"
            Me.column10Advert1.Caption = "10Advert"
            Me.column10AdvertURL1.Caption = "10AdvertURL"
            Me.column11Advert1.Caption = "11Advert"
            Me.column11AdvertURL1.Caption = "11AdvertURL"
            Me.column12Advert1.Caption = "12Advert"
            Me.column12AdvertURL1.Caption = "12AdvertURL"
            Me.column13Advert1.Caption = "13Advert"
            Me.column13AdvertURL1.Caption = "13AdvertURL"
            Me.column14Advert1.Caption = "14Advert"
            Me.column14AdvertURL1.Caption = "14AdvertURL"
            Me.column15Advert1.Caption = "15Advert"
            Me.column15AdvertURL1.Caption = "15AdvertURL"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewWBinary1Row() As WBinary1Row
            Return CType(Me.NewRow,WBinary1Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New WBinary1Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(WBinary1Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.WBinary1RowChangedEvent) Is Nothing) Then
                RaiseEvent WBinary1RowChanged(Me, New WBinary1RowChangeEvent(CType(e.Row,WBinary1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.WBinary1RowChangingEvent) Is Nothing) Then
                RaiseEvent WBinary1RowChanging(Me, New WBinary1RowChangeEvent(CType(e.Row,WBinary1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.WBinary1RowDeletedEvent) Is Nothing) Then
                RaiseEvent WBinary1RowDeleted(Me, New WBinary1RowChangeEvent(CType(e.Row,WBinary1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.WBinary1RowDeletingEvent) Is Nothing) Then
                RaiseEvent WBinary1RowDeleting(Me, New WBinary1RowChangeEvent(CType(e.Row,WBinary1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveWBinary1Row(ByVal row As WBinary1Row)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Adverts = New Adverts()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "WBinary1DataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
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
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class WBinaryRow
        Inherits Global.System.Data.DataRow
        
        Private tableWBinary As WBinaryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableWBinary = CType(Me.Table,WBinaryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _01Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._01AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '01Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._01AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _01AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._01AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '01AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._01AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _02Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._02AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '02Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._02AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _02AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._02AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '02AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._02AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _03Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._03AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '03Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._03AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _03AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._03AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '03AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._03AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _04Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._04AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '04Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._04AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _04AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._04AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '04AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._04AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _05Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._05AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '05Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._05AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _05AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._05AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '05AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._05AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _06Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._06AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '06Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._06AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _06AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._06AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '06AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._06AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _07Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._07AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '07Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._07AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _07AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._07AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '07AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._07AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _08Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._08AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '08Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._08AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _08AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._08AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '08AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._08AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _09Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._09AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '09Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._09AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _09AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._09AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '09AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._09AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _10Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._10AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '10Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._10AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _10AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._10AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '10AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._10AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _11Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._11AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '11Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._11AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _11AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._11AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '11AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._11AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _12Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._12AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '12Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._12AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _12AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._12AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '12AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._12AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _13Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._13AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '13Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._13AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _13AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._13AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '13AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._13AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _14Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._14AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '14Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._14AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _14AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._14AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '14AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._14AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _15Advert() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._15AdvertColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '15Advert' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._15AdvertColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _15AdvertURL() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary._15AdvertURLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '15AdvertURL' in table 'WBinary' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary._15AdvertURLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_01AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._01AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_01AdvertNull()
            Me(Me.tableWBinary._01AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_01AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._01AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_01AdvertURLNull()
            Me(Me.tableWBinary._01AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_02AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._02AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_02AdvertNull()
            Me(Me.tableWBinary._02AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_02AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._02AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_02AdvertURLNull()
            Me(Me.tableWBinary._02AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_03AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._03AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_03AdvertNull()
            Me(Me.tableWBinary._03AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_03AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._03AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_03AdvertURLNull()
            Me(Me.tableWBinary._03AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_04AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._04AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_04AdvertNull()
            Me(Me.tableWBinary._04AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_04AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._04AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_04AdvertURLNull()
            Me(Me.tableWBinary._04AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_05AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._05AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_05AdvertNull()
            Me(Me.tableWBinary._05AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_05AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._05AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_05AdvertURLNull()
            Me(Me.tableWBinary._05AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_06AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._06AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_06AdvertNull()
            Me(Me.tableWBinary._06AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_06AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._06AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_06AdvertURLNull()
            Me(Me.tableWBinary._06AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_07AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._07AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_07AdvertNull()
            Me(Me.tableWBinary._07AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_07AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._07AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_07AdvertURLNull()
            Me(Me.tableWBinary._07AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_08AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._08AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_08AdvertNull()
            Me(Me.tableWBinary._08AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_08AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._08AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_08AdvertURLNull()
            Me(Me.tableWBinary._08AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_09AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._09AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_09AdvertNull()
            Me(Me.tableWBinary._09AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_09AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._09AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_09AdvertURLNull()
            Me(Me.tableWBinary._09AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_10AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._10AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_10AdvertNull()
            Me(Me.tableWBinary._10AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_10AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._10AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_10AdvertURLNull()
            Me(Me.tableWBinary._10AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_11AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._11AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_11AdvertNull()
            Me(Me.tableWBinary._11AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_11AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._11AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_11AdvertURLNull()
            Me(Me.tableWBinary._11AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_12AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._12AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_12AdvertNull()
            Me(Me.tableWBinary._12AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_12AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._12AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_12AdvertURLNull()
            Me(Me.tableWBinary._12AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_13AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._13AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_13AdvertNull()
            Me(Me.tableWBinary._13AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_13AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._13AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_13AdvertURLNull()
            Me(Me.tableWBinary._13AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_14AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._14AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_14AdvertNull()
            Me(Me.tableWBinary._14AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_14AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._14AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_14AdvertURLNull()
            Me(Me.tableWBinary._14AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_15AdvertNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._15AdvertColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_15AdvertNull()
            Me(Me.tableWBinary._15AdvertColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_15AdvertURLNull() As Boolean
            Return Me.IsNull(Me.tableWBinary._15AdvertURLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_15AdvertURLNull()
            Me(Me.tableWBinary._15AdvertURLColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class WBinary1Row
        Inherits Global.System.Data.DataRow
        
        Private tableWBinary1 As WBinary1DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableWBinary1 = CType(Me.Table,WBinary1DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _01Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._01Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '01Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._01Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _01AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._01AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '01AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._01AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _02Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._02Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '02Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._02Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _02AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._02AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '02AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._02AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _03Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._03Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '03Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._03Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _03AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._03AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '03AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._03AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _04Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._04Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '04Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._04Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _04AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._04AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '04AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._04AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _05Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._05Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '05Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._05Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _05AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._05AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '05AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._05AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _06Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._06Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '06Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._06Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _06AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._06AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '06AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._06AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _07Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._07Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '07Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._07Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _07AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._07AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '07AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._07AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _08Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._08Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '08Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._08Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _08AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._08AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '08AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._08AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _09Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._09Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '09Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._09Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _09AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._09AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '09AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._09AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _10Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._10Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '10Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._10Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _10AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._10AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '10AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._10AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _11Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._11Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '11Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._11Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _11AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._11AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '11AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._11AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _12Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._12Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '12Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._12Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _12AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._12AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '12AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._12AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _13Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._13Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '13Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._13Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _13AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._13AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '13AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._13AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _14Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._14Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '14Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._14Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _14AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._14AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '14AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._14AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _15Advert1() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._15Advert1Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '15Advert1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._15Advert1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _15AdvertURL1() As String
            Get
                Try 
                    Return CType(Me(Me.tableWBinary1._15AdvertURL1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '15AdvertURL1' in table 'WBinary1' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableWBinary1._15AdvertURL1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_01Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._01Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_01Advert1Null()
            Me(Me.tableWBinary1._01Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_01AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._01AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_01AdvertURL1Null()
            Me(Me.tableWBinary1._01AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_02Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._02Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_02Advert1Null()
            Me(Me.tableWBinary1._02Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_02AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._02AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_02AdvertURL1Null()
            Me(Me.tableWBinary1._02AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_03Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._03Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_03Advert1Null()
            Me(Me.tableWBinary1._03Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_03AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._03AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_03AdvertURL1Null()
            Me(Me.tableWBinary1._03AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_04Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._04Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_04Advert1Null()
            Me(Me.tableWBinary1._04Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_04AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._04AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_04AdvertURL1Null()
            Me(Me.tableWBinary1._04AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_05Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._05Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_05Advert1Null()
            Me(Me.tableWBinary1._05Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_05AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._05AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_05AdvertURL1Null()
            Me(Me.tableWBinary1._05AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_06Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._06Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_06Advert1Null()
            Me(Me.tableWBinary1._06Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_06AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._06AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_06AdvertURL1Null()
            Me(Me.tableWBinary1._06AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_07Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._07Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_07Advert1Null()
            Me(Me.tableWBinary1._07Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_07AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._07AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_07AdvertURL1Null()
            Me(Me.tableWBinary1._07AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_08Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._08Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_08Advert1Null()
            Me(Me.tableWBinary1._08Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_08AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._08AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_08AdvertURL1Null()
            Me(Me.tableWBinary1._08AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_09Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._09Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_09Advert1Null()
            Me(Me.tableWBinary1._09Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_09AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._09AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_09AdvertURL1Null()
            Me(Me.tableWBinary1._09AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_10Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._10Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_10Advert1Null()
            Me(Me.tableWBinary1._10Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_10AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._10AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_10AdvertURL1Null()
            Me(Me.tableWBinary1._10AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_11Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._11Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_11Advert1Null()
            Me(Me.tableWBinary1._11Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_11AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._11AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_11AdvertURL1Null()
            Me(Me.tableWBinary1._11AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_12Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._12Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_12Advert1Null()
            Me(Me.tableWBinary1._12Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_12AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._12AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_12AdvertURL1Null()
            Me(Me.tableWBinary1._12AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_13Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._13Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_13Advert1Null()
            Me(Me.tableWBinary1._13Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_13AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._13AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_13AdvertURL1Null()
            Me(Me.tableWBinary1._13AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_14Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._14Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_14Advert1Null()
            Me(Me.tableWBinary1._14Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_14AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._14AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_14AdvertURL1Null()
            Me(Me.tableWBinary1._14AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_15Advert1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._15Advert1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_15Advert1Null()
            Me(Me.tableWBinary1._15Advert1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is_15AdvertURL1Null() As Boolean
            Return Me.IsNull(Me.tableWBinary1._15AdvertURL1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set_15AdvertURL1Null()
            Me(Me.tableWBinary1._15AdvertURL1Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class WBinaryRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As WBinaryRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As WBinaryRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As WBinaryRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class WBinary1RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As WBinary1Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As WBinary1Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As WBinary1Row
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
