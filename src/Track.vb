''' <summary>
''' Builds one track from an XML node: its start and end times and its ordered list of points. Each
''' time text has all its hyphens turned into slashes and is then parsed exactly as day/month/year
''' followed by 24-hour hours:minutes:seconds under es-ES, so dates written with hyphens parse the
''' same as dates written with slashes; any other layout throws. Each locations/location element
''' becomes a PuntoTrack in document order, giving an empty list when there are none. A point that
''' fails to parse aborts the whole track.
''' </summary>
Public Class Track

    Private m_datFechaIni As Date
    Private m_datFechaFin As Date
    Private m_objPuntos As List(Of PuntoTrack)

#Region "Propiedades"
    Public Property FechaInicio() As Date
        Get
            Return m_datFechaIni
        End Get
        Set(ByVal value As Date)
            m_datFechaIni = value
        End Set
    End Property

    Public Property FechaFin() As Date
        Get
            Return m_datFechaFin
        End Get
        Set(ByVal value As Date)
            m_datFechaFin = value
        End Set
    End Property

    Public Property Puntos() As List(Of PuntoTrack)
        Get
            Return m_objPuntos
        End Get
        Set(ByVal value As List(Of PuntoTrack))
            m_objPuntos = value
        End Set
    End Property
#End Region

#Region "Constructores"
    Public Sub New(ByVal NodoXML As Xml.XmlNode)
        Me.m_datFechaIni = Date.ParseExact(NodoXML.SelectSingleNode("start-time").InnerText.Replace("-", "/"), "dd/MM/yyyy HH:mm:ss", New System.Globalization.CultureInfo("es-ES"), Globalization.DateTimeStyles.None)
        Me.m_datFechaFin = Date.ParseExact(NodoXML.SelectSingleNode("end-time").InnerText.Replace("-", "/"), "dd/MM/yyyy HH:mm:ss", New System.Globalization.CultureInfo("es-ES"), Globalization.DateTimeStyles.None)


        Dim objNodos As Xml.XmlNodeList = NodoXML.SelectNodes("locations/location")

        Dim objListaPuntos As New List(Of PuntoTrack)
        For i As Integer = 0 To objNodos.Count - 1
            Dim objPunto As New PuntoTrack(objNodos.Item(i))
            objListaPuntos.Add(objPunto)

            objPunto = Nothing
        Next

        Me.m_objPuntos = objListaPuntos

    End Sub
#End Region

End Class
