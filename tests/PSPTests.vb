Imports System.IO

''' <summary>Los trabajos de la ventana principal con el PSP de prueba.</summary>
Public Class PSPTests
    Inherits Prueba

    <Fact>
    Sub BuscarPSP()
        ' A MUSIC folder alone, with no PSP folder, is not taken as a connected PSP.
        Directory.CreateDirectory("F:\MUSIC")
        Responder("OK")
        Ctl("tsfind").PerformClick()
        Assert.Equal("Al Parecer No Hay Nungún PSP Conectado, Conecta Uno", Mensajes.Single())
        ' While no PSP is found, the listing controls stay disabled.
        Assert.False(Ctl("tsget").Enabled Or Ctl("tsbfind").Enabled)
        PSP()
        ' After refreshing the drives, only the test PSP's drive is offered, and it is selected.
        Ctl("tsbgetpsp").PerformClick()
        Assert.Equal(1, Ctl("tscbo1").Items.Count)
        Assert.Equal("E:\", Ctl("tscbo1").SelectedItem)
        Assert.True(Ctl("tsget").Enabled And Ctl("tsbfind").Enabled)
        ' Si el PSP ya no está al buscar de nuevo, Listar se apaga: sin unidad no hay qué listar.
        Directory.Delete("E:\PSP")
        Responder("OK")
        Ctl("tsfind").PerformClick()
        Assert.False(Ctl("tsget").Enabled Or Ctl("tsbfind").Enabled)
    End Sub

    <Fact>
    Sub ListarArchivos()
        Dim archivos() As String = PSP()
        Ctl("tsfind").PerformClick()
        Ctl("tsget").PerformClick()
        ' Un segundo clic mientras aún se busca no lanza otra búsqueda.
        Ctl("tsbfind").PerformClick()
        Esperar(Function() Ctl("ListView1").Items.Count = 3)
        Assert.Equal(archivos.OrderBy(Function(a) a), Textos("ListView1").Split(","c).OrderBy(Function(a) a))
        Assert.Equal("Agregado 3 De 3", Ctl("tslbl2").Text)
        Directory.Delete("E:\MUSIC", True)
        Responder("OK")
        ' With the MUSIC folder gone, listing reports a lost connection instead of an empty
        ' result.
        Ctl("tsbfind").PerformClick()
        Assert.Equal("Se Ha Perdido La Conexion Con La PSP" + vbCrLf + "Vuelve A Conectarlo", Mensajes.Single())
        Directory.CreateDirectory("E:\MUSIC")
        Responder("OK")
        Ctl("tsbfind").PerformClick()
        ' An existing but empty MUSIC folder ends the background search with "No Hay Archivos" and
        ' clears the rows.
        Esperar(Function() Mensajes.Count = 1)
        Assert.Equal("No Hay Archivos", Mensajes.Single())
        Assert.Equal(0, Ctl("ListView1").Items.Count)
    End Sub

    <Fact>
    Sub MenusDelBotonDerecho()
        Dim items() As ListViewItem = Filas("ListView1", "E:\MUSIC\uno.mp3", "E:\MUSIC\dos.wav", "E:\MUSIC\tres.wma", "E:\MUSIC\cuatro.OGG")
        ' Right-clicks just inside the item's bounds, so the handler finds that row under the
        ' pointer.
        Dim clic = Sub(i As Integer) Llamar(Vista, "ListView1_MouseDown", Nothing, New MouseEventArgs(MouseButtons.Right, 1, items(i).Bounds.X + 5, items(i).Bounds.Y + 3, 0))
        clic(0)
        Assert.True(Ctl("CMS2").Visible)
        ' For an mp3 row, CMS2 opens and shows the file name without its extension.
        Assert.Equal("uno", Ctl("CMSArchivo2").Text)
        Ctl("CMS2").Close()
        clic(1)
        Assert.True(Ctl("CMS3").Visible And Ctl("ts3convertir").Enabled)
        clic(2)
        ' For a wma row the convert entry is disabled; for wav and upper-case OGG rows it is
        ' enabled.
        Assert.False(Ctl("ts3convertir").Enabled)
        clic(3)
        Assert.True(Ctl("ts3convertir").Enabled)
    End Sub

    <Fact>
    Sub EliminarDelPSP()
        Dim archivos() As String = PSP()
        Dim items() As ListViewItem = Filas("ListView1", archivos(0), archivos(2))
        items(0).Selected = True
        ' Answering No leaves both the file and its row in place.
        Responder("No")
        Ctl("EliminarDelPSPToolStripMenuItem").PerformClick()
        Assert.True(File.Exists(archivos(0)))
        Assert.Equal(2, Ctl("ListView1").Items.Count)
        Responder("Yes")
        ' A second menu entry asks the same permanent-deletion question; Yes removes the file and
        ' its row.
        Ctl("EliminarToolStripMenuItem").PerformClick()
        Assert.Equal("Se va ha eliminar permanentemente el archivo del psp. ¿Quieres continuar?", Mensajes.Single())
        Assert.False(File.Exists(archivos(0)))
        Assert.Equal(archivos(2), Textos("ListView1"))
    End Sub

    <Fact>
    Sub EscucharAbreElArchivoConElReproductor()
        Dim archivos() As String = PSP()
        Filas("ListView1", archivos(0))(0).Selected = True
        Filas("ListView2", archivos(0))(0).Selected = True
        Dim consola As New StringWriter()
        Dim antes As TextWriter = Console.Out
        ' Console output is captured so the test can count the lines the two clicks produce.
        Console.SetOut(consola)
        Try
            Ctl("EscucharToolStripMenuItem").PerformClick()
            Ctl("tsmipreview").PerformClick()
        Finally
            Console.SetOut(antes)
        End Try
        ' Together, the two preview entries, one per list, leave exactly two non-empty lines on
        ' the console.
        Assert.Equal(2, consola.ToString().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length)
    End Sub
End Class
