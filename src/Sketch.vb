''' <summary>
''' Holds the description and file name from one sketch XML element, read the same way as for
''' pictures. A missing child element leaves its property Nothing instead of raising an error, so
''' partial sketch entries still load.
''' </summary>
Public Class Sketch

    Private m_strDescripcion As String
    Private m_strPath As String

    Public Sub New(ByVal NodoXML As Xml.XmlNode)

        If (NodoXML.SelectSingleNode("description") IsNot Nothing) Then
            m_strDescripcion = NodoXML.SelectSingleNode("description").InnerText
        End If
        If (NodoXML.SelectSingleNode("filename") IsNot Nothing) Then
            ' The filename text goes into Path as written, and the sketch file itself is never
            ' opened or checked here.
            m_strPath = NodoXML.SelectSingleNode("filename").InnerText
        End If

    End Sub

    Public Property Descripcion() As String
        Get
            Return m_strDescripcion
        End Get
        Set(ByVal value As String)
            m_strDescripcion = value
        End Set
    End Property

    Public Property Path() As String
        Get
            Return m_strPath
        End Get
        Set(ByVal value As String)
            m_strPath = value
        End Set
    End Property
End Class
