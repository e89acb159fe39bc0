''' <summary>
''' Wraps the tracks found under a node's tracks/track path, building one Track per element in
''' document order. No matches give an empty list, and a Track that fails to parse stops the whole
''' construction.
''' </summary>
Public Class ListaTracks

    Private m_objTracks As List(Of Track)
    Public Property Tracks() As List(Of Track)
        Get
            Return m_objTracks
        End Get
        Set(ByVal value As List(Of Track))
            m_objTracks = value
        End Set
    End Property

    Public Sub New(ByVal NodoXML As Xml.XmlNode)
        Dim objNodos As Xml.XmlNodeList = NodoXML.SelectNodes("tracks/track")

        Dim objListaTracks As New List(Of Track)
        For i As Integer = 0 To objNodos.Count - 1
            Dim objTrack As New Track(objNodos.Item(i))
            objListaTracks.Add(objTrack)
            objTrack = Nothing
        Next
        Me.m_objTracks = objListaTracks

    End Sub

End Class
