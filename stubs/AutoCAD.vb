' Stand-in for AutoCAD's automation objects; it is not AutoCAD. AutoCAD cannot run here, so
' CreateObject("AutoCAD.Application") makes this plain stand-in instead: one drawing,
' "Drawing1.dwg", with its layers and model space, and only the members the program calls.
' Each entity it receives is kept and, on Update, written as one line on standard output:
' its kind, its layer and its coordinates, with radius, height and text where it has them.
' It draws, computes and answers nothing else.
Imports System.Globalization
Imports System.Runtime.InteropServices

<ProgId("AutoCAD.Application")>
Public Class AcadApplication

    Public Property Visible As Boolean
    Public ReadOnly Property Version As String = "stand-in"
    Public Property ActiveDocument As AcadDocument = New AcadDocument("Drawing1.dwg")

End Class

Public Class AcadDocument

    Public ReadOnly Property Name As String
    Public ReadOnly Property Layers As New AcadLayers
    Public Property ActiveLayer As AcadLayer
    Public ReadOnly Property ModelSpace As New AcadModelSpace(Me)

    Friend Sub New(ByVal Name As String)
        Me.Name = Name
        ActiveLayer = Layers.Add("0")
    End Sub

    Public Sub StartUndoMark()
    End Sub

    Public Sub EndUndoMark()
    End Sub

End Class

Public Class AcadLayer

    Public ReadOnly Property Name As String

    Friend Sub New(ByVal Name As String)
        Me.Name = Name
    End Sub

End Class

Public Class AcadLayers
    Implements IEnumerable

    Private ReadOnly List As New List(Of AcadLayer)

    ''' <summary>
    ''' As in AutoCAD, a name the drawing already has gives back its layer.
    ''' </summary>
    Public Function Add(ByVal Name As String) As AcadLayer
        Dim Layer = List.Find(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase))
        If Layer Is Nothing Then
            Layer = New AcadLayer(Name)
            List.Add(Layer)
        End If
        Return Layer
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return List.GetEnumerator()
    End Function

End Class

Public Class AcadModelSpace

    Private ReadOnly Document As AcadDocument
    Private ReadOnly Entities As New List(Of AcadEntity)

    Friend Sub New(ByVal Document As AcadDocument)
        Me.Document = Document
    End Sub

    Private Function Keep(ByVal Entity As AcadEntity) As AcadEntity
        Entity.Layer = Document.ActiveLayer.Name
        Entities.Add(Entity)
        Return Entity
    End Function

    ''' <summary>
    ''' VerticesList holds X and Y of each vertex in turn.
    ''' </summary>
    Public Function AddLightWeightPolyline(ByVal VerticesList As Double()) As AcadEntity
        Return Keep(New AcadEntity("LWPOLYLINE", VerticesList, 2, ""))
    End Function

    ''' <summary>
    ''' PointsArray holds X, Y and Z of each fit point in turn.
    ''' </summary>
    Public Function AddSpline(ByVal PointsArray As Double(), ByVal StartTangent As Double(), ByVal EndTangent As Double()) As AcadEntity
        Return Keep(New AcadEntity("SPLINE", PointsArray, 3, ""))
    End Function

    Public Function AddLine(ByVal StartPoint As Double(), ByVal EndPoint As Double()) As AcadEntity
        Return Keep(New AcadEntity("LINE", StartPoint.Concat(EndPoint).ToArray(), 3, ""))
    End Function

    Public Function AddCircle(ByVal Center As Double(), ByVal Radius As Double) As AcadEntity
        Return Keep(New AcadEntity("CIRCLE", Center, 3, " radius=" & Num(Radius)))
    End Function

    Public Function AddText(ByVal TextString As String, ByVal InsertionPoint As Double(), ByVal Height As Double) As AcadEntity
        Return Keep(New AcadEntity("TEXT", InsertionPoint, 3, " height=" & Num(Height) & " text=" & TextString))
    End Function

    Friend Shared Function Num(ByVal Value As Double) As String
        Return Value.ToString("0.######", CultureInfo.InvariantCulture)
    End Function

End Class

Public Class AcadEntity

    Public Property Layer As String
    Private ReadOnly Kind As String
    Private ReadOnly Coordinates As Double()
    Private ReadOnly Dimension As Integer
    Private ReadOnly Extra As String

    Friend Sub New(ByVal Kind As String, ByVal Coordinates As Double(), ByVal Dimension As Integer, ByVal Extra As String)
        Me.Kind = Kind
        Me.Coordinates = CType(Coordinates.Clone(), Double())
        Me.Dimension = Dimension
        Me.Extra = Extra
    End Sub

    ''' <summary>
    ''' Writes the entity's line on standard output.
    ''' </summary>
    Public Sub Update()
        Dim Line As New Text.StringBuilder(Kind & " layer=" & Layer)
        For i As Integer = 0 To Coordinates.Length - Dimension Step Dimension
            Line.Append(" (" & String.Join(",", Coordinates.Skip(i).Take(Dimension).Select(AddressOf AcadModelSpace.Num)) & ")")
        Next
        Console.WriteLine(Line.Append(Extra).ToString())
    End Sub

End Class
