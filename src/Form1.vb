Public Class Form1

    Private Sub mnuAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbrir.Click
        If dlgAbrir.ShowDialog() = DialogResult.OK Then
            Cargar(dlgAbrir.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Reads the survey file and shows its places and tracks in place of those shown before. A file
    ''' that can't be read, or a place or track that throws while it is parsed, is reported and what
    ''' was shown stays.
    ''' </summary>
    Public Sub Cargar(ByVal strRuta As String)
        Dim objDocumento As New Xml.XmlDocument
        Dim objPuntos As ListaPuntos
        Dim objTracks As ListaTracks

        Try
            objDocumento.Load(strRuta)
            objPuntos = New ListaPuntos(objDocumento.DocumentElement)
            objTracks = New ListaTracks(objDocumento.DocumentElement)
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & "Error al leer el fichero: " & strRuta)
            Exit Sub
        End Try

        ' Under Mono a grid shows no columns if it is bound before its BindingSource has a
        ' DataSource, and a BindingSource whose empty list is replaced throws, so new ones are
        ' made for each file, once its lists are read. A child made with the BindingSource(DataSource,
        ' DataMember) constructor does not follow its parent there, so both are set as properties.
        Dim bsPuntos As New BindingSource With {.DataSource = objPuntos.Puntos}
        Dim bsTracks As New BindingSource With {.DataSource = objTracks.Tracks}
        Dim bsFields As New BindingSource With {.DataSource = bsPuntos, .DataMember = "Fields"}
        Dim bsPictures As New BindingSource With {.DataSource = bsPuntos, .DataMember = "Pictures"}
        Dim bsSketches As New BindingSource With {.DataSource = bsPuntos, .DataMember = "Sketches"}
        Dim bsPuntosTrack As New BindingSource With {.DataSource = bsTracks, .DataMember = "Puntos"}

        dgvPuntos.DataSource = bsPuntos
        dgvFields.DataSource = bsFields
        dgvPictures.DataSource = bsPictures
        dgvSketches.DataSource = bsSketches
        dgvTracks.DataSource = bsTracks
        dgvPuntosTrack.DataSource = bsPuntosTrack
    End Sub

End Class
