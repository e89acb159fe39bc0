''' <summary>
''' Parses one location element into numbers. The latitude, longitude, altitude and accuracy
''' children fill the WGS84 values and Accuracy, while the user-coordinates child supplies Latitude,
''' Longitude and WKID, so two coordinate pairs for the same point are kept side by side. Each
''' number is read with Convert.ToDecimal under the es-ES culture, where the comma is the decimal
''' separator, so "40,25" becomes 40.25 before being widened to Double. The wkid text is converted
''' to Long implicitly. All seven children are required: a missing one makes SelectSingleNode return
''' Nothing and the constructor throw, as does text that is not a number.
''' </summary>
Public Class PuntoTrack

    Private m_dblWGS84Latitude As Double
    Private m_dblWGS84Longitude As Double
    Private m_dblLatitude As Double
    Private m_dblLongitude As Double
    Private m_dblWGS84Altitude As Double
    Private m_dblAccuracy As Double
    Private m_lngWKID As Long

    Public Property WGS84Latitude() As Double
        Get
            Return m_dblWGS84Latitude
        End Get
        Set(ByVal value As Double)
            m_dblWGS84Latitude = value
        End Set
    End Property

    Public Property WGS84Longitude() As Double
        Get
            Return m_dblWGS84Longitude
        End Get
        Set(ByVal value As Double)
            m_dblWGS84Longitude = value
        End Set
    End Property

    Public Property Latitude() As Double
        Get
            Return m_dblLatitude
        End Get
        Set(ByVal value As Double)
            m_dblLatitude = value
        End Set
    End Property

    Public Property Longitude() As Double
        Get
            Return m_dblLongitude
        End Get
        Set(ByVal value As Double)
            m_dblLongitude = value
        End Set
    End Property

    Public Property WGS84Altitude() As Double
        Get
            Return m_dblWGS84Altitude
        End Get
        Set(ByVal value As Double)
            m_dblWGS84Altitude = value
        End Set
    End Property

    Public Property Accuracy() As Double
        Get
            Return m_dblAccuracy
        End Get
        Set(ByVal value As Double)
            m_dblAccuracy = value
        End Set
    End Property

    Public Property WKID() As Long
        Get
            Return m_lngWKID
        End Get
        Set(ByVal value As Long)
            m_lngWKID = value
        End Set
    End Property

    Public Sub New(ByVal NodoXML As Xml.XmlNode)
        m_dblWGS84Latitude = Convert.ToDecimal(NodoXML.SelectSingleNode("latitude").InnerText, New Globalization.CultureInfo("es-ES"))
        m_dblWGS84Longitude = Convert.ToDecimal(NodoXML.SelectSingleNode("longitude").InnerText, New Globalization.CultureInfo("es-ES"))
        m_dblWGS84Altitude = Convert.ToDecimal(NodoXML.SelectSingleNode("altitude").InnerText, New Globalization.CultureInfo("es-ES"))
        m_dblAccuracy = Convert.ToDecimal(NodoXML.SelectSingleNode("accuracy").InnerText, New Globalization.CultureInfo("es-ES"))
        m_dblLatitude = Convert.ToDecimal(NodoXML.SelectSingleNode("user-coordinates/latitude").InnerText, New Globalization.CultureInfo("es-ES"))
        m_dblLongitude = Convert.ToDecimal(NodoXML.SelectSingleNode("user-coordinates/longitude").InnerText, New Globalization.CultureInfo("es-ES"))
        m_lngWKID = NodoXML.SelectSingleNode("user-coordinates/wkid").InnerText
    End Sub

End Class
