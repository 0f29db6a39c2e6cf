' Stand-in for Wirecast, the host program, which can't be had here; it has only the members that
' the tally controller calls. Its document 1 is the text file named by the environment variable
' WIRECAST_DOCUMENT, read afresh on each DocumentByIndex: one line a layer from layer 1 down, each
' line the layer's shots as comma-separated ID=Name, with * before the live shot and + before the
' preview shot. Wirecast counts as running while that file exists.
Imports System.Runtime.InteropServices

<ProgId("Wirecast.Application")>
Public Class WirecastApplication
    Private ReadOnly documentPath As String = Environment.GetEnvironmentVariable("WIRECAST_DOCUMENT")

    Public Sub New()
        If Not IO.File.Exists(documentPath) Then Throw New InvalidOperationException("Wirecast is not running.")
    End Sub

    Public Function DocumentByIndex(ByVal index As Integer) As WirecastDocument
        Return New WirecastDocument(IO.File.ReadAllLines(documentPath))
    End Function
End Class

Public Class WirecastDocument
    Private ReadOnly layers As New List(Of WirecastLayer)
    Private ReadOnly shots As New List(Of WirecastShot)

    Friend Sub New(ByVal lines As String())
        For Each line As String In lines
            Dim layer As New WirecastLayer
            For Each entry As String In line.Split(","c)
                entry = entry.Trim()
                If entry = "" Then Continue For
                Dim marker As Char = entry(0)
                Dim shot As New WirecastShot
                entry = entry.TrimStart("*"c, "+"c)
                Dim equals As Integer = entry.IndexOf("="c)
                shot.ID = CInt(entry.Substring(0, equals))
                shot.Name = entry.Substring(equals + 1)
                If marker = "*"c Then layer.LiveShotID = shot.ID
                If marker = "+"c Then layer.PreviewShotID = shot.ID
                layer.ShotIDs.Add(shot.ID)
                shots.Add(shot)
            Next
            layers.Add(layer)
        Next
    End Sub

    ''' <summary>Layers count from 1; Nothing for a layer that the document hasn't.</summary>
    Public Function LayerByIndex(ByVal index As Integer) As WirecastLayer
        If index < 1 OrElse index > layers.Count Then Return Nothing
        Return layers(index - 1)
    End Function

    Public Function ShotbyShotID(ByVal id As Integer) As WirecastShot
        Return shots.Find(Function(s) s.ID = id)
    End Function

    ''' <summary>The ID of the shot named so, the n-th counted from 0; 0 when there is none.</summary>
    Public Function ShotIDByName(ByVal name As String, ByVal n As Integer) As Integer
        Dim found As List(Of WirecastShot) = shots.FindAll(Function(s) s.Name = name)
        If n < found.Count Then Return found(n).ID
        Return 0
    End Function
End Class

Public Class WirecastLayer
    Friend ReadOnly ShotIDs As New List(Of Integer)

    ''' <summary>0 when the layer has none.</summary>
    Public Property LiveShotID As Integer
    Public Property PreviewShotID As Integer

    Public ReadOnly Property ShotCount As Integer
        Get
            Return ShotIDs.Count
        End Get
    End Property

    ''' <summary>Shots count from 1.</summary>
    Public Function ShotIDByIndex(ByVal index As Integer) As Integer
        Return ShotIDs(index - 1)
    End Function
End Class

Public Class WirecastShot
    Public Property ID As Integer
    Public Property Name As String
End Class
