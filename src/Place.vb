''' <summary>
''' Turns one place XML element into a record. It reads a timestamp, then a WGS84 position with
''' altitude and accuracy, then a second latitude/longitude pair with its wkid, then lists of Field,
''' Picture and Sketch objects built from the fields, pictures and sketches child elements. All
''' reading happens once in the constructor, in that order; the properties only get and set the
''' stored values. Only the timestamp is guarded, so any missing or malformed location value throws
''' out of the constructor and no Place is produced. ListaPuntos builds one Place per places/place
''' element.
''' </summary>
Public Class Place

    Private m_objFields As List(Of Field)
    Private m_objPictures As List(Of Picture)
    Private m_objSketches As List(Of Sketch)
    ''' <summary>
    ''' Stays DateTime.MinValue when the timestamp cannot be parsed, so callers can use that value
    ''' to detect a failed read.
    ''' </summary>
    Private m_datFecha As DateTime
    Private m_dblWGS84Latitude As Double
    Private m_dblWGS84Longitude As Double
    Private m_dblLatitude As Double
    Private m_dblLongitude As Double
    Private m_dblWGS84Altitude As Double
    Private m_dblAccuracy As Double
    ''' <summary>
    ''' Read from user-coordinates/wkid, so it belongs with Latitude and Longitude, not with the
    ''' WGS84 fields.
    ''' </summary>
    Private m_lngWKID As Long

    Public Property Fields() As List(Of Field)
        Get
            Return m_objFields
        End Get
        Set(ByVal value As List(Of Field))
            m_objFields = value
        End Set
    End Property

    Public Property Pictures() As List(Of Picture)
        Get
            Return m_objPictures
        End Get
        Set(ByVal value As List(Of Picture))
            m_objPictures = value
        End Set
    End Property

    Public Property Sketches() As List(Of Sketch)
        Get
            Return m_objSketches
        End Get
        Set(ByVal value As List(Of Sketch))
            m_objSketches = value
        End Set
    End Property

    Public Property Fecha() As DateTime
        Get
            Return m_datFecha
        End Get
        Set(ByVal value As DateTime)
            m_datFecha = value
        End Set
    End Property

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

        ' A bad or missing timestamp is only reported. Fecha then keeps its default DateTime.MinValue,
        ' and loading of the place goes on.
        Try
            ' Dashes become slashes so that both day-month-year separators match the format, with
            ' a 24-hour time after a single space. Every dash in the text is replaced, including
            ' any in the time part.
            m_datFecha = Date.ParseExact(NodoXML.SelectSingleNode("timestamp").InnerText.Replace("-", "/"), "dd/MM/yyyy HH:mm:ss", New System.Globalization.CultureInfo("es-ES"), System.Globalization.DateTimeStyles.None)
        Catch ex As Exception
            ' The null-conditional lets the message be built even when the timestamp element is
            ' absent, which is what made the previous line throw. The modal box appears once for
            ' each bad place.
            MsgBox(ex.Message & vbNewLine & "Error en nodo <timestamp>. Valor:" & NodoXML.SelectSingleNode("timestamp")?.InnerText)
        End Try

        ' The es-ES culture makes the comma the decimal separator and the dot a group separator,
        ' so "40,5" reads as 40.5 but "40.5" reads as 405. The Decimal result is then widened to
        ' Double. A missing element throws here, unguarded.
        m_dblWGS84Latitude = Convert.ToDecimal(NodoXML.SelectSingleNode("location/latitude").InnerText, New System.Globalization.CultureInfo("es-ES"))
        m_dblWGS84Longitude = Convert.ToDecimal(NodoXML.SelectSingleNode("location/longitude").InnerText, New System.Globalization.CultureInfo("es-ES"))
        m_dblWGS84Altitude = Convert.ToDecimal(NodoXML.SelectSingleNode("location/altitude").InnerText, New System.Globalization.CultureInfo("es-ES"))
        m_dblAccuracy = Convert.ToDecimal(NodoXML.SelectSingleNode("location/accuracy").InnerText, New System.Globalization.CultureInfo("es-ES"))

        ' This second pair is stored apart from the WGS84 values, and its reference system is
        ' given by the wkid read just below.
        m_dblLatitude = Convert.ToDecimal(NodoXML.SelectSingleNode("location/user-coordinates/latitude").InnerText, New System.Globalization.CultureInfo("es-ES"))
        m_dblLongitude = Convert.ToDecimal(NodoXML.SelectSingleNode("location/user-coordinates/longitude").InnerText, New System.Globalization.CultureInfo("es-ES"))
        ' The text is converted to Long implicitly, so non-numeric or empty text throws an
        ' InvalidCastException.
        m_lngWKID = NodoXML.SelectSingleNode("location/user-coordinates/wkid").InnerText

        ' Fields
        Dim objNodos As Xml.XmlNodeList = NodoXML.SelectNodes("fields/field")
        Dim objListaFields As New List(Of Field)
        Dim objField As Field

        ' The counter runs from 1 to Count and indexes with Contador - 1, so it visits items 0 to
        ' Count - 1. With no fields/field elements the body never runs and Fields is an empty
        ' list.
        For Contador As Integer = 1 To objNodos.Count
            objField = New Field(objNodos.Item(Contador - 1))
            objListaFields.Add(objField)
            objField = Nothing
        Next
        m_objFields = objListaFields

        ' Pictures
        Dim objNodosPictures As Xml.XmlNodeList = NodoXML.SelectNodes("pictures/picture")
        Dim objListaPictures As New List(Of Picture)
        Dim objPicture As Picture

        ' Uses the same indexing as the fields. A picture element with neither child still adds a
        ' Picture whose values are Nothing.
        For Contador As Integer = 1 To objNodosPictures.Count
            objPicture = New Picture(objNodosPictures.Item(Contador - 1))
            objListaPictures.Add(objPicture)
            objPicture = Nothing
        Next
        m_objPictures = objListaPictures

        ' Sketches
        Dim objNodosSketches As Xml.XmlNodeList = NodoXML.SelectNodes("sketches/sketch")
        Dim objListaSketches As New List(Of Sketch)
        Dim objSketch As Sketch

        ' Uses the same indexing again. Sketches, like Fields and Pictures, is never Nothing after
        ' construction.
        For Contador As Integer = 1 To objNodosSketches.Count
            objSketch = New Sketch(objNodosSketches.Item(Contador - 1))
            objListaSketches.Add(objSketch)
            objSketch = Nothing
        Next
        m_objSketches = objListaSketches

    End Sub

End Class
