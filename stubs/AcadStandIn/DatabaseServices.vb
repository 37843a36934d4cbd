' STAND-IN for the CAD program's drawing database (see Runtime.vb): symbol tables, block records,
' entities and transactions, all held in memory.
'
' ReadDwgFile reads a drawing in this stand-in's plain text form, one record per line:
'   STYLE <name>                        a text style
'   BLOCK <name>                        a block definition; the ATTDEF lines below it belong to it
'   ATTDEF <tag> <height> [<default>]   an attribute definition at the block's base point
' Blank lines and lines starting with # are skipped. Names and tags hold no spaces.
Imports System.IO
Imports System.Globalization
Imports Autodesk.AutoCAD.Geometry

Namespace Autodesk.AutoCAD.DatabaseServices

    Public Enum OpenMode
        ForRead
        ForWrite
    End Enum

    Public Enum DuplicateRecordCloning
        Ignore
    End Enum

    ''' <summary>Names one object of a drawing; here it holds the object itself.</summary>
    Public Structure ObjectId
        Friend ReadOnly Target As DBObject

        Friend Sub New(ByVal target As DBObject)
            Me.Target = target
        End Sub
    End Structure

    Public Class ObjectIdCollection
        Inherits ObjectModel.Collection(Of ObjectId)
    End Class

    ''' <summary>Handed to WblockCloneObjects; nothing here reads which copy came of which record.</summary>
    Public Class IdMapping
    End Class

    Public Class TypedValue
        Public ReadOnly Property TypeCode As Integer
        Public ReadOnly Property Value As Object

        Public Sub New(ByVal typeCode As Integer, ByVal value As Object)
            Me.TypeCode = typeCode
            Me.Value = value
        End Sub
    End Class

    Public MustInherit Class DBObject
        Friend Function CloneObject() As DBObject
            Return DirectCast(MemberwiseClone(), DBObject)
        End Function
    End Class

    Public MustInherit Class Entity
        Inherits DBObject

        Public Property Layer As String = "0"
        Public Property ColorIndex As Integer = 256

        ''' <summary>The drawing's current layer and colour: layer 0, colour by layer.</summary>
        Public Sub SetDatabaseDefaults()
            Layer = "0"
            ColorIndex = 256
        End Sub

        ''' <summary>The name that a selection filter's group 0 matches.</summary>
        Friend MustOverride ReadOnly Property DxfName As String
    End Class

    Public Class Line
        Inherits Entity

        Public Property StartPoint As Point3d
        Public Property EndPoint As Point3d

        Friend Overrides ReadOnly Property DxfName As String = "LINE"
    End Class

    Public Enum TextHorizontalMode
        TextLeft
        TextCenter
    End Enum

    Public Class DBText
        Inherits Entity

        Public Property Position As Point3d
        ''' <summary>Where the text is placed when HorizontalMode is not TextLeft.</summary>
        Public Property AlignmentPoint As Point3d
        Public Property HorizontalMode As TextHorizontalMode
        Public Property Height As Double
        Public Property Rotation As Double
        Public Property WidthFactor As Double = 1
        Public Property TextString As String = ""
        Public Property TextStyleId As ObjectId

        Friend Overrides ReadOnly Property DxfName As String = "TEXT"
    End Class

    Public Class AttributeDefinition
        Inherits DBText

        Public Property Tag As String

        Friend Overrides ReadOnly Property DxfName As String = "ATTDEF"
    End Class

    Public Class AttributeReference
        Inherits DBText

        Public Property Tag As String

        ''' <summary>Takes the definition's tag, default text and height, placed by the block's transform.</summary>
        Public Sub SetAttributeFromBlock(ByVal definition As AttributeDefinition, ByVal blockTransform As Matrix3d)
            Tag = definition.Tag
            TextString = definition.TextString
            Height = definition.Height
            Position = blockTransform.Apply(definition.Position)
        End Sub

        Friend Overrides ReadOnly Property DxfName As String = "ATTRIB"
    End Class

    Public Class AttributeCollection
        Implements IEnumerable(Of ObjectId)

        Private ReadOnly Attributes As New List(Of ObjectId)

        Public Function AppendAttribute(ByVal attribute As AttributeReference) As ObjectId
            Attributes.Add(New ObjectId(attribute))
            Return Attributes(Attributes.Count - 1)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return Attributes.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class BlockReference
        Inherits Entity

        Public ReadOnly Property Position As Point3d
        Public ReadOnly Property BlockTableRecord As ObjectId
        Public ReadOnly Property AttributeCollection As New AttributeCollection

        Public Sub New(ByVal position As Point3d, ByVal blockTableRecord As ObjectId)
            Me.Position = position
            Me.BlockTableRecord = blockTableRecord
        End Sub

        Public ReadOnly Property BlockTransform As Matrix3d
            Get
                Return New Matrix3d With {.Displacement = Position}
            End Get
        End Property

        Friend Overrides ReadOnly Property DxfName As String = "INSERT"
    End Class

    Public MustInherit Class SymbolTableRecord
        Inherits DBObject

        Public Property Name As String
    End Class

    Public Class TextStyleTableRecord
        Inherits SymbolTableRecord
    End Class

    Public Class BlockTableRecord
        Inherits SymbolTableRecord
        Implements IEnumerable(Of ObjectId)

        Public Const ModelSpace As String = "*Model_Space"

        Friend ReadOnly Entities As New List(Of Entity)

        Public Function AppendEntity(ByVal entity As Entity) As ObjectId
            Entities.Add(entity)
            Return New ObjectId(entity)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return Entities.Select(Function(e) New ObjectId(e)).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Records looked up by name, ignoring case; a missing name throws.</summary>
    Public MustInherit Class SymbolTable
        Inherits DBObject
        Implements IEnumerable(Of ObjectId)

        Friend ReadOnly Records As New List(Of SymbolTableRecord)

        Default Public ReadOnly Property Item(ByVal key As String) As ObjectId
            Get
                Dim record = Find(key)
                If record Is Nothing Then Throw New KeyNotFoundException("No record named " & key)
                Return New ObjectId(record)
            End Get
        End Property

        Friend Function Find(ByVal name As String) As SymbolTableRecord
            Return Records.Find(Function(r) String.Equals(r.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return Records.Select(Function(r) New ObjectId(r)).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class BlockTable
        Inherits SymbolTable

        ''' <summary>The text styles of the same drawing.</summary>
        Friend Styles As TextStyleTable
    End Class

    Public Class TextStyleTable
        Inherits SymbolTable
    End Class

    Public Class Transaction
        Implements IDisposable

        Public Function GetObject(ByVal id As ObjectId, ByVal mode As OpenMode) As DBObject
            Return id.Target
        End Function

        ''' <summary>Objects join the drawing when appended, so there is nothing left to do here.</summary>
        Public Sub AddNewlyCreatedDBObject(ByVal obj As DBObject, ByVal add As Boolean)
        End Sub

        Public Sub Commit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class TransactionManager
        Public Function StartTransaction() As Transaction
            Return New Transaction()
        End Function

        Public Function GetObject(ByVal id As ObjectId, ByVal mode As OpenMode, ByVal openErased As Boolean) As DBObject
            Return id.Target
        End Function
    End Class

    ''' <summary>A drawing: a block table that holds model space, and a text style table.</summary>
    Public Class Database
        Implements IDisposable

        Private ReadOnly Styles As New TextStyleTable
        Private ReadOnly Blocks As New BlockTable With {.Styles = Styles}

        Public ReadOnly Property TransactionManager As New TransactionManager

        Public Sub New(ByVal buildDefaultDrawing As Boolean, ByVal noDocument As Boolean)
            Blocks.Records.Add(New BlockTableRecord With {.Name = BlockTableRecord.ModelSpace})
        End Sub

        Public ReadOnly Property BlockTableId As ObjectId
            Get
                Return New ObjectId(Blocks)
            End Get
        End Property

        Public ReadOnly Property TextStyleTableId As ObjectId
            Get
                Return New ObjectId(Styles)
            End Get
        End Property

        Friend ReadOnly Property ModelSpace As BlockTableRecord
            Get
                Return DirectCast(Blocks.Find(BlockTableRecord.ModelSpace), BlockTableRecord)
            End Get
        End Property

        ''' <summary>Adds the styles and blocks of a drawing in the plain form described at the top.</summary>
        Public Sub ReadDwgFile(ByVal fileName As String, ByVal fileSharing As FileShare, ByVal allowCPConversion As Boolean, ByVal password As String)
            Dim block As BlockTableRecord = Nothing
            For Each line In File.ReadAllLines(fileName)
                Dim field = line.Split(New Char() {" "c}, 4, StringSplitOptions.RemoveEmptyEntries)
                If field.Length = 0 OrElse field(0).StartsWith("#") Then Continue For
                Select Case field(0)
                    Case "STYLE"
                        Styles.Records.Add(New TextStyleTableRecord With {.Name = field(1)})
                    Case "BLOCK"
                        block = New BlockTableRecord With {.Name = field(1)}
                        Blocks.Records.Add(block)
                    Case "ATTDEF"
                        block.AppendEntity(New AttributeDefinition With {.Tag = field(1),
                            .Height = Double.Parse(field(2), CultureInfo.InvariantCulture),
                            .TextString = If(field.Length > 3, field(3), "")})
                    Case Else
                        Throw New InvalidDataException(fileName & ": " & line)
                End Select
            Next
        End Sub

        ''' <summary>
        ''' Copies the given block records, with their entities, into the block table that owner names.
        ''' A name the target already has is kept (Ignore). This drawing's text styles come along.
        ''' </summary>
        Public Sub WblockCloneObjects(ByVal identifiers As ObjectIdCollection, ByVal owner As ObjectId, ByVal mapping As IdMapping,
                                      ByVal cloning As DuplicateRecordCloning, ByVal deferTranslation As Boolean)
            Dim target = DirectCast(owner.Target, BlockTable)
            For Each id In identifiers
                Dim source = DirectCast(id.Target, BlockTableRecord)
                If target.Find(source.Name) IsNot Nothing Then Continue For
                Dim copy As New BlockTableRecord With {.Name = source.Name}
                For Each entity In source.Entities
                    copy.AppendEntity(DirectCast(entity.CloneObject(), Entity))
                Next
                target.Records.Add(copy)
            Next
            For Each style In Styles.Records
                If target.Styles.Find(style.Name) Is Nothing Then target.Styles.Records.Add(style)
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
