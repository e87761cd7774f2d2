' Stand-in for the objects of AutoCAD's drawing database that the program reaches; see Interop.vb.
Namespace Common

    ''' <summary>One group of a DXF file: a group code line and a value line.</summary>
    Friend Class DxfGroup

        Public ReadOnly CodeText As String
        Public ReadOnly Code As Integer
        Public Value As String

        Public Sub New(codeText As String, value As String)
            Me.CodeText = codeText
            Me.Code = Integer.Parse(codeText.Trim(), CultureInfo.InvariantCulture)
            Me.Value = value
        End Sub

    End Class

    ''' <summary>A record of the drawing: its groups from the code 0 that starts it to the next.</summary>
    Public MustInherit Class AcadObject

        Friend ReadOnly Groups As New List(Of DxfGroup)

        Friend Function Group(code As Integer) As DxfGroup
            Return Groups.Find(Function(g) g.Code = code)
        End Function

        Friend Function Has(code As Integer, value As String) As Boolean
            Return Groups.Exists(Function(g) g.Code = code AndAlso String.Equals(g.Value.Trim(), value, StringComparison.OrdinalIgnoreCase))
        End Function

    End Class

    Public Class AcadEntity
        Inherits AcadObject

        Private ReadOnly Document As AcadDocument

        Friend Sub New(document As AcadDocument)
            Me.Document = document
        End Sub

        Public ReadOnly Property Layer As String
            Get
                Return Group(8).Value.Trim()
            End Get
        End Property

        Public Property Height As Double
            Get
                Return Double.Parse(Group(40).Value, CultureInfo.InvariantCulture)
            End Get
            Set(value As Double)
                Group(40).Value = value.ToString(CultureInfo.InvariantCulture)
            End Set
        End Property

        ''' <summary>Writes the drawing back with the entity's new values.</summary>
        Public Sub Update()
            Document.Save()
        End Sub

    End Class

    Public Class AcadLayer
        Inherits AcadObject

        ''' <summary>Bit 4 of the layer's flags (group 70).</summary>
        Public ReadOnly Property Lock As Boolean
            Get
                Return (Integer.Parse(Group(70).Value.Trim(), CultureInfo.InvariantCulture) And 4) <> 0
            End Get
        End Property

    End Class

    Public Class AcadLayers

        Private ReadOnly Layers As New List(Of AcadLayer)

        Friend Sub Add(layer As AcadLayer)
            Layers.Add(layer)
        End Sub

        Public Function Item(name As String) As AcadLayer
            Dim layer As AcadLayer = Layers.Find(Function(l) l.Has(2, name))
            If layer Is Nothing Then Throw New KeyNotFoundException("Layer not found: " & name)
            Return layer
        End Function

    End Class

    Public Class AcadSelectionSets

        Private ReadOnly Document As AcadDocument
        Private ReadOnly Sets As New List(Of AcadSelectionSet)

        Friend Sub New(document As AcadDocument)
            Me.Document = document
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Sets.Count
            End Get
        End Property

        Public Function Item(index As Integer) As AcadSelectionSet
            Return Sets(index)
        End Function

        ''' <summary>Adds a new set; a name already in use is refused.</summary>
        Public Function Add(name As String) As AcadSelectionSet
            If Sets.Exists(Function(s) s.Name = name) Then Throw New ArgumentException("Duplicate selection set: " & name)
            Dim selection As New AcadSelectionSet(Document, name)
            Sets.Add(selection)
            Return selection
        End Function

        Friend Sub Remove(selection As AcadSelectionSet)
            Sets.Remove(selection)
        End Sub

    End Class

End Namespace
