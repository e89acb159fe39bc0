''' <summary>
''' Builds one Place per places/place element under the given XML node, in document order, and keeps
''' them in a list that Puntos exposes and lets callers replace.
''' </summary>
Public Class ListaPuntos

    Private m_objPlaces As List(Of Place)

    Public Property Puntos() As List(Of Place)
        Get
            Return m_objPlaces
        End Get
        Set(ByVal value As List(Of Place))
            m_objPlaces = value
        End Set
    End Property

    Public Sub New(ByVal NodoXML As Xml.XmlNode)

        ' With no matching elements the loop is skipped and Puntos is an empty list, not Nothing.
        Dim objNodos As Xml.XmlNodeList = NodoXML.SelectNodes("places/place")
        Dim objListaPlaces As New List(Of Place)
        Dim objPlace As Place

        For Contador As Integer = 0 To objNodos.Count - 1
            objPlace = New Place(objNodos.Item(Contador))
            objListaPlaces.Add(objPlace)
            objPlace = Nothing
        Next

        m_objPlaces = objListaPlaces

    End Sub

End Class
