Public Class ListaTracks

    Private m_objTracks As List(Of BraviNia.Track)
    Public Property Tracks() As List(Of BraviNia.Track)
        Get
            Return m_objTracks
        End Get
        Set(ByVal value As List(Of BraviNia.Track))
            m_objTracks = value
        End Set
    End Property

    ''' <summary>
    ''' Builds one Track per "tracks/track" node under NodoXML, in document order. With no such
    ''' nodes the list is empty, never Nothing.
    ''' </summary>
    Public Sub New(ByVal NodoXML As Xml.XmlNode)
        Dim __Nodos As Xml.XmlNodeList = NodoXML.SelectNodes("tracks/track")

        Dim lstTemp As New List(Of Track)
        For i As Integer = 0 To __Nodos.Count - 1
            Dim objTemp As New Track(__Nodos.Item(i))
            lstTemp.Add(objTemp)
            objTemp = Nothing
        Next
        Me.m_objTracks = lstTemp

    End Sub

End Class
