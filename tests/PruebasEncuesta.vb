''' <summary>
''' Each job read from the sample survey as the program reads it: an XmlDocument loaded from the
''' file, its DocumentElement handed to ListaPuntos, ListaTracks or Form1.Cargar.
''' </summary>
Public Class PruebasEncuesta

    ''' <summary>
    ''' The sample file is looked up next to the test assembly, so ejemplo.xml has to be copied to
    ''' the build output for any test here to find it.
    ''' </summary>
    Private Shared ReadOnly m_strRuta As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ejemplo.xml")

    ''' <summary>
    ''' Loads the file the same way Cargar does, handing back the root element that ListaPuntos and
    ''' ListaTracks expect.
    ''' </summary>
    Private Shared Function CargarEjemplo() As Xml.XmlElement
        Dim objDocumento As New Xml.XmlDocument
        objDocumento.Load(m_strRuta)
        Return objDocumento.DocumentElement
    End Function

    <Fact>
    Public Sub LeeLosPuntos()
        Dim objPuntos As List(Of Place) = New ListaPuntos(CargarEjemplo()).Puntos
        Assert.Equal(2, objPuntos.Count)

        Dim objPlace As Place = objPuntos(0)
        Assert.Equal(New Date(2026, 3, 15, 10, 20, 30), objPlace.Fecha)
        ' The last argument is a precision of six decimal places, so parsed coordinates only need
        ' to round to the expected values.
        Assert.Equal(40.4168, objPlace.WGS84Latitude, 6)
        Assert.Equal(-3.7038, objPlace.WGS84Longitude, 6)
        Assert.Equal(657.5, objPlace.WGS84Altitude, 6)
        Assert.Equal(4.8, objPlace.Accuracy, 6)
        Assert.Equal(4474226.25, objPlace.Latitude, 6)
        Assert.Equal(440291.5, objPlace.Longitude, 6)
        Assert.Equal(25830L, objPlace.WKID)

        Assert.Equal({"Tipo", "Fuente", "1,5", "2,5", "3"}, {objPlace.Fields(0).Name, objPlace.Fields(0).Value, objPlace.Fields(0).X, objPlace.Fields(0).Y, objPlace.Fields(0).Z})
        ' The second field is expected to read an X of empty text but Nothing for Y and Z, so the
        ' reader tells an empty value apart from a missing one.
        Assert.Equal({"Estado", "Bueno", "", Nothing, Nothing}, {objPlace.Fields(1).Name, objPlace.Fields(1).Value, objPlace.Fields(1).X, objPlace.Fields(1).Y, objPlace.Fields(1).Z})
        Assert.Equal({"Vista general", "foto1.jpg", "Detalle", "foto2.jpg"}, {objPlace.Pictures(0).Descripcion, objPlace.Pictures(0).Path, objPlace.Pictures(1).Descripcion, objPlace.Pictures(1).Path})
        Assert.Equal({"Croquis", "croquis1.png"}, {objPlace.Sketches(0).Descripcion, objPlace.Sketches(0).Path})

        objPlace = objPuntos(1)
        Assert.Equal(New Date(2026, 3, 16, 18, 5, 0), objPlace.Fecha)
        Assert.Equal(25831L, objPlace.WKID)
        ' A place with no fields, pictures or sketches still gets empty lists, not Nothing, so its
        ' child grids can bind to them.
        Assert.Empty(objPlace.Fields)
        Assert.Empty(objPlace.Pictures)
        Assert.Empty(objPlace.Sketches)
    End Sub

    <Fact>
    Public Sub LeeLosTracks()
        Dim objTracks As List(Of Track) = New ListaTracks(CargarEjemplo()).Tracks
        Assert.Equal(3, objTracks.Count)

        Assert.Equal(New Date(2026, 3, 15, 9, 0, 0), objTracks(0).FechaInicio)
        Assert.Equal(New Date(2026, 3, 15, 9, 30, 15), objTracks(0).FechaFin)
        Assert.Equal(2, objTracks(0).Puntos.Count)
        Dim objPunto As PuntoTrack = objTracks(0).Puntos(1)
        Assert.Equal(40.4165, objPunto.WGS84Latitude, 6)
        Assert.Equal(-3.7039, objPunto.WGS84Longitude, 6)
        Assert.Equal(656.25, objPunto.WGS84Altitude, 6)
        Assert.Equal(4.5, objPunto.Accuracy, 6)
        ' Projected coordinates are compared as Doubles; the whole-number expectation is widened
        ' to match.
        Assert.Equal(4474193, objPunto.Latitude, 6)
        Assert.Equal(440283, objPunto.Longitude, 6)
        Assert.Equal(25830L, objPunto.WKID)
        Assert.Equal(40.416, objTracks(0).Puntos(0).WGS84Latitude, 6)

        Assert.Equal(New Date(2026, 3, 16, 17, 45, 0), objTracks(1).FechaInicio)
        Assert.Single(objTracks(1).Puntos)
        Assert.Empty(objTracks(2).Puntos)
    End Sub

    <Fact>
    Public Sub LaVentanaMuestraLosPuntosYLosTracks()
        Dim strVacio As String = IO.Path.GetTempFileName()
        ' A survey with empty places and tracks is loaded first, so the later load of the sample
        ' has to replace grids that are already bound to empty lists.
        IO.File.WriteAllText(strVacio, "<survey><places/><tracks/></survey>")
        Using objVentana As New Form1
            ' The form is shown so its grids get a binding context, which they need before they
            ' produce rows.
            objVentana.Show()
            ' Searching all children finds the grid even when it sits inside a container control.
            Dim dgvPuntos As DataGridView = objVentana.Controls.Find("dgvPuntos", True)(0)
            objVentana.Cargar(strVacio)
            Assert.Equal(0, dgvPuntos.RowCount)
            objVentana.Cargar(m_strRuta)
            Dim dgvFields As DataGridView = objVentana.Controls.Find("dgvFields", True)(0)
            Dim dgvPictures As DataGridView = objVentana.Controls.Find("dgvPictures", True)(0)
            Dim dgvTracks As DataGridView = objVentana.Controls.Find("dgvTracks", True)(0)
            Dim dgvPuntosTrack As DataGridView = objVentana.Controls.Find("dgvPuntosTrack", True)(0)

            Assert.Equal(2, dgvPuntos.RowCount)
            Assert.Equal("Fuente", dgvFields.Rows(0).Cells("Value").Value)
            Assert.Equal("foto2.jpg", dgvPictures.Rows(1).Cells("Path").Value)
            ' Moving the current row to the second place makes the child BindingSources follow it,
            ' so the fields grid shows that place's empty list.
            dgvPuntos.CurrentCell = dgvPuntos.Rows(1).Cells(0)
            Assert.Equal(0, dgvFields.RowCount)

            Assert.Equal(3, dgvTracks.RowCount)
            Assert.Equal(2, dgvPuntosTrack.RowCount)
            ' Selecting the second track switches the track-points grid to its single point.
            dgvTracks.CurrentCell = dgvTracks.Rows(1).Cells(0)
            Assert.Equal(41.3849, dgvPuntosTrack.Rows(0).Cells("WGS84Latitude").Value, 6)
        End Using
        IO.File.Delete(strVacio)
    End Sub

End Class
