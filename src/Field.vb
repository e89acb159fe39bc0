''' <summary>
''' Holds one named field read from an XML element. The constructor takes the "name" attribute as
''' required and copies the inner text of the optional child elements value, x, y and z. An absent
''' child leaves its string as Nothing, so callers must tell a missing value from an empty one
''' themselves. Nothing is parsed or checked: every item stays text, and the read/write properties
''' expose and replace those strings directly. A node without a "name" attribute makes the
''' constructor throw.
''' </summary>
Public Class Field

    Private m_strName As String
    Private m_strValue As String
    Private m_strX As String
    Private m_strY As String
    Private m_strZ As String

    Public Sub New(ByVal NodoXML As Xml.XmlNode)
        m_strName = NodoXML.Attributes("name").Value

        If Not (NodoXML.SelectSingleNode("value") Is Nothing) Then
            m_strValue = NodoXML.SelectSingleNode("value").InnerText
        End If

        If Not (NodoXML.SelectSingleNode("x") Is Nothing) Then
            m_strX = NodoXML.SelectSingleNode("x").InnerText
        End If

        If Not (NodoXML.SelectSingleNode("y") Is Nothing) Then
            m_strY = NodoXML.SelectSingleNode("y").InnerText
        End If

        If Not (NodoXML.SelectSingleNode("z") Is Nothing) Then
            m_strZ = NodoXML.SelectSingleNode("z").InnerText
        End If

    End Sub

    Public Property Name() As String
        Get
            Return m_strName
        End Get
        Set(ByVal value As String)
            m_strName = value
        End Set
    End Property

    Public Property Value() As String
        Get
            Return m_strValue
        End Get
        Set(ByVal value As String)
            m_strValue = value
        End Set
    End Property

    Public Property X() As String
        Get
            Return m_strX
        End Get
        Set(ByVal value As String)
            m_strX = value
        End Set
    End Property

    Public Property Y() As String
        Get
            Return m_strY
        End Get
        Set(ByVal value As String)
            m_strY = value
        End Set
    End Property

    Public Property Z() As String
        Get
            Return m_strZ
        End Get
        Set(ByVal value As String)
            m_strZ = value
        End Set
    End Property

End Class
