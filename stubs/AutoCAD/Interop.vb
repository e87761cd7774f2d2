' Stand-in for AutoCAD R18 as the program sees it over COM; it is not AutoCAD. The environment
' variable ACAD_DRAWING names the open drawing, an ASCII DXF file that is read and written back.
Imports Autodesk.AutoCAD.Interop.Common

<System.Runtime.InteropServices.ProgId("AutoCAD.Application")>
Public Class AcadApplication

    Public Property Visible As Boolean

    Public ReadOnly Property Name As String = "AutoCAD"

    ''' <summary>The release, "18.0s (LMS Tech)" unless ACAD_VERSION gives another.</summary>
    Public ReadOnly Property Version As String
        Get
            Dim release As String = Environment.GetEnvironmentVariable("ACAD_VERSION")
            Return If(String.IsNullOrEmpty(release), "18.0s (LMS Tech)", release)
        End Get
    End Property

    ''' <summary>The drawing ACAD_DRAWING names; throws when that file does not exist.</summary>
    Public ReadOnly Property ActiveDocument As AcadDocument
        Get
            Dim drawing As String = Environment.GetEnvironmentVariable("ACAD_DRAWING")
            If Not File.Exists(drawing) Then Throw New InvalidOperationException("No drawing is open.")
            Return New AcadDocument(drawing)
        End Get
    End Property

End Class

''' <summary>
''' A drawing: its DXF groups in file order, the layers of its LAYER table and the objects of its
''' ENTITIES section, which share those groups, so a change is written back in place.
''' </summary>
Public Class AcadDocument

    Private ReadOnly FullName As String
    Private ReadOnly Groups As New List(Of DxfGroup)
    Friend ReadOnly Entities As New List(Of AcadEntity)

    Public ReadOnly Property Layers As New AcadLayers
    Public ReadOnly Property SelectionSets As AcadSelectionSets
    ''' <summary>The pickfirst set: what was gripped before a command, nothing in a drawing just opened.</summary>
    Public ReadOnly Property ActiveSelectionSet As AcadSelectionSet

    Friend Sub New(fileName As String)
        FullName = IO.Path.GetFullPath(fileName)
        SelectionSets = New AcadSelectionSets(Me)
        ActiveSelectionSet = New AcadSelectionSet(Me, "PICKFIRST")
        Dim lines As String() = File.ReadAllLines(FullName)
        Dim section As String = "", kind As String = ""
        Dim record As AcadObject = Nothing
        For i As Integer = 0 To lines.Length - 2 Step 2
            Dim group As New DxfGroup(lines(i), lines(i + 1))
            Groups.Add(group)
            If group.Code = 0 Then
                kind = group.Value.Trim()
                record = Nothing
                If kind = "ENDSEC" Then section = ""
                If section = "ENTITIES" Then
                    record = New AcadEntity(Me)
                    Entities.Add(record)
                ElseIf section = "TABLES" And kind = "LAYER" Then
                    record = New AcadLayer()
                    Layers.Add(record)
                End If
            ElseIf group.Code = 2 And kind = "SECTION" Then
                section = group.Value.Trim()
            End If
            If record IsNot Nothing Then record.Groups.Add(group)
        Next
    End Sub

    Public ReadOnly Property Path As String
        Get
            Return IO.Path.GetDirectoryName(FullName)
        End Get
    End Property

    Public ReadOnly Property Name As String
        Get
            Return IO.Path.GetFileName(FullName)
        End Get
    End Property

    ''' <summary>No command runs in the stand-in, so every command line is taken and ignored.</summary>
    Public Sub SendCommand(command As String)
    End Sub

    ''' <summary>Sets the HEADER variable $name and writes the drawing back.</summary>
    Public Sub SetVariable(name As String, value As Object)
        Dim index As Integer = Groups.FindIndex(Function(g) g.Code = 9 AndAlso g.Value.Trim() = "$" & name.ToUpperInvariant())
        If index < 0 Then Throw New ArgumentException("Unknown system variable: " & name)
        Groups(index + 1).Value = Convert.ToString(value, CultureInfo.InvariantCulture)
        Save()
    End Sub

    Friend Sub Save()
        Dim lines As New List(Of String)
        For Each group As DxfGroup In Groups
            lines.Add(group.CodeText)
            lines.Add(group.Value)
        Next
        File.WriteAllLines(FullName, lines)
    End Sub

End Class

''' <summary>A named selection set of the drawing's entities.</summary>
Public Class AcadSelectionSet
    Implements IEnumerable

    Private ReadOnly Document As AcadDocument
    Private ReadOnly Entities As New List(Of AcadEntity)
    Public ReadOnly Property Name As String

    Friend Sub New(document As AcadDocument, name As String)
        Me.Document = document
        Me.Name = name
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Entities.Count
        End Get
    End Property

    ''' <summary>
    ''' There is no screen to pick on: every entity of the drawing that passes the filter is
    ''' selected. The filter is a list of DXF group codes and values, all of which must match,
    ''' with -4 "&lt;OR" ... "OR&gt;" (or "&lt;AND" ... "AND&gt;") grouping conditions.
    ''' </summary>
    Public Sub SelectOnScreen(Optional FilterType As Short() = Nothing, Optional FilterData As Object() = Nothing)
        For Each entity As AcadEntity In Document.Entities
            If FilterType Is Nothing OrElse Passes(entity, FilterType, FilterData, 0, False) Then Entities.Add(entity)
        Next
    End Sub

    Private Shared Function Passes(entity As AcadEntity, types As Short(), data As Object(), ByRef i As Integer, anyOf As Boolean) As Boolean
        Dim result As Boolean = Not anyOf
        Do While i <= UBound(types)
            Dim code As Short = types(i), value As String = CStr(data(i))
            Dim hit As Boolean
            i += 1
            If code <> -4 Then
                hit = entity.Has(code, value)
            ElseIf value.StartsWith("<") Then
                hit = Passes(entity, types, data, i, value.ToUpperInvariant() = "<OR")
            Else
                Exit Do
            End If
            result = If(anyOf, result Or hit, result And hit)
        Loop
        Return result
    End Function

    Public Sub Delete()
        Document.SelectionSets.Remove(Me)
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Entities.GetEnumerator()
    End Function

End Class
