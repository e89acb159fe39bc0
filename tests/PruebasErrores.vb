''' <summary>
''' The rules and error paths that reading a survey rests on.
''' </summary>
Public Class PruebasErrores

    Private Const LOCALIZACION As String = "<latitude>{0}</latitude><longitude>-3,7</longitude><altitude>650</altitude><accuracy>5</accuracy>" &
        "<user-coordinates><latitude>4474000</latitude><longitude>440000</longitude><wkid>25830</wkid></user-coordinates>"

    Private Shared Function Nodo(ByVal strXml As String) As Xml.XmlElement
        Dim objDocumento As New Xml.XmlDocument
        objDocumento.LoadXml(strXml)
        Return objDocumento.DocumentElement
    End Function

    <Fact>
    Public Sub UnPuntoSinNodoDeLocalizacionAbortaLaLista()
        Dim strBueno As String = "<place><timestamp>15-03-2026 10:20:30</timestamp><location>" & String.Format(LOCALIZACION, "40,4") & "</location></place>"
        ' Dropping the accuracy element leaves this place's location one node short.
        Dim strMalo As String = strBueno.Replace("<accuracy>5</accuracy>", "")
        Assert.Single(New ListaPuntos(Nodo("<survey><places>" & strBueno & "</places></survey>")).Puntos)
        ' A single bad place makes the whole ListaPuntos constructor throw, so the good place
        ' before it is not kept either.
        Assert.Throws(Of NullReferenceException)(Function() New ListaPuntos(Nodo("<survey><places>" & strBueno & strMalo & "</places></survey>")))
    End Sub

    <Fact>
    Public Sub UnPuntoEnUnNumeroSeparaMiles()
        ' The test expects the number parse to treat "." as a group separator, so "40.5" reads as
        ' 405 while comma decimals such as "-3,7" keep their fraction.
        Assert.Equal(405, New PuntoTrack(Nodo("<location>" & String.Format(LOCALIZACION, "40.5") & "</location>")).WGS84Latitude)
    End Sub

    <Fact>
    Public Sub UnaFechaDeTrackEnOtroFormatoLanzaFormatException()
        ' The start time uses a different date layout from the end time and place timestamps, and
        ' the test expects a FormatException for it.
        Assert.Throws(Of FormatException)(Function() New Track(Nodo("<track><start-time>2026-03-15 09:00:00</start-time><end-time>15-03-2026 09:30:00</end-time></track>")))
    End Sub

    <Fact>
    Public Sub UnCampoSinNombreLanza()
        ' A field node with no name element makes the Field constructor throw a
        ' NullReferenceException.
        Assert.Throws(Of NullReferenceException)(Function() New Field(Nodo("<field><value>Fuente</value></field>")))
    End Sub

End Class
