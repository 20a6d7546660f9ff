Imports System.IO
Imports PlayListM21

''' <summary>Los trabajos de la lista de reproducción (ListView2) de la ventana principal.</summary>
Public Class ListaTests
    Inherits Prueba

    ''' <summary>
    ''' True only when all four save controls, m3u8 and plm on the toolbar and in the menu, are
    ''' enabled.
    ''' </summary>
    Function Guardables() As Boolean
        Return Ctl("tsbm3u8").Enabled And Ctl("tsbplm").Enabled And Ctl("tsm3u8g").Enabled And Ctl("tsplmg").Enabled
    End Function

    <Fact>
    Sub AgregarSeleccion()
        Dim items() As ListViewItem = Filas("ListView1", "E:\MUSIC\uno.mp3", "E:\MUSIC\dos.m4a", "E:\MUSIC\tres.ogg")
        Responder("OK")
        ' With nothing selected, the add button only shows a notice.
        Ctl("ToolStripButton1").PerformClick()
        Assert.Equal("No Hay Seleccionado Nada", Mensajes.Single())
        items(0).Selected = True
        Ctl("TScMAdd").PerformClick()
        Assert.Equal("E:\MUSIC\uno.mp3", Textos("ListView2"))
        ' The second column holds the file name without folder or extension.
        Assert.Equal("uno", Textos("ListView2", 1))
        Assert.True(Guardables())
        items(0).Selected = False
        items(1).Selected = True
        ' Yes answers the question raised by double-clicking a non-mp3 row.
        Responder("Yes")
        ' OnDoubleClick is protected, so it is invoked through reflection on the list itself.
        Llamar(Ctl("ListView1"), "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("Este No Es Un Archivo Mp3, Quieres Convertirlo", Mensajes.Single())
        ' pendientes is a VB Collection, so its first item is at index 1.
        Assert.Equal("E:\MUSIC\dos.m4a", Pendientes()(1))
        Assert.Equal("Canciones Pendientes: 1", Ctl("tslbl2").Text)
        items(1).Selected = False
        items(2).Selected = True
        ' An ogg row is neither added to the playlist nor queued for conversion by this button.
        Ctl("ToolStripButton1").PerformClick()
        Assert.Equal(1, Ctl("ListView2").Items.Count)
        Assert.Equal(1, Pendientes().Count)
    End Sub

    <Fact>
    Sub ArrastrarSoloMp3()
        ' The data is stored under the format name of a ListViewItem array, as a drag out of
        ' ListView1 would carry it.
        Dim datos As New DataObject("System.Windows.Forms.ListViewItem()", Filas("ListView1", "E:\MUSIC\uno.mp3", "E:\MUSIC\dos.wav"))
        Dim entrada As New DragEventArgs(datos, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        Llamar(Vista, "ListView_DragEnter", Ctl("ListView2"), entrada)
        ' Copy is offered for item-array data; the text drag below gets None.
        Assert.Equal(DragDropEffects.Copy, entrada.Effect)
        Llamar(Vista, "ListView_DragDrop", Ctl("ListView2"), entrada)
        ' Only the mp3 row is accepted; the wav row is dropped.
        Assert.Equal("E:\MUSIC\uno.mp3", Textos("ListView2"))
        Assert.True(Guardables())
        Dim otra As New DragEventArgs(New DataObject(DataFormats.Text, "x"), 0, 0, 0, DragDropEffects.All, DragDropEffects.Copy)
        Llamar(Vista, "ListView_DragEnter", Ctl("ListView2"), otra)
        Assert.Equal(DragDropEffects.None, otra.Effect)
    End Sub

    <Fact>
    Sub QuitarFila()
        Dim items() As ListViewItem = Filas("ListView2", "E:\a.mp3", "E:\b.mp3")
        items(0).Selected = True
        Ctl("tsbDelete").PerformClick()
        Assert.Equal("E:\b.mp3", Textos("ListView2"))
        ' CMTSdelete with nothing left selected shows a notice instead of removing a row.
        Responder("OK")
        Ctl("CMTSdelete").PerformClick()
        Assert.Equal("No Hay Seleccionado Nada", Mensajes.Single())
        ' Enabling this control by hand shows that emptying the list switches it off again.
        Ctl("tsbm3u8").Enabled = True
        items(1).Selected = True
        Llamar(Vista, "ListView2_KeyDown", Nothing, New KeyEventArgs(Keys.Delete))
        Assert.Equal(0, Ctl("ListView2").Items.Count)
        Assert.False(Ctl("tsbm3u8").Enabled)
    End Sub

    <Fact>
    Sub LimpiarLista()
        Filas("ListView2", "E:\a.mp3", "E:\b.mp3")
        Ctl("tsplmg").Enabled = True
        ' Clearing the list also disables the save controls, tsplmg among them.
        Ctl("ToolStripButton3").PerformClick()
        Assert.Equal(0, Ctl("ListView2").Items.Count)
        Assert.False(Ctl("tsplmg").Enabled)
    End Sub

    <Fact>
    Sub MoverArribaYAbajo()
        Dim items() As ListViewItem = Filas("ListView2", "E:\a.mp3", "E:\b.mp3", "E:\c.mp3")
        Responder("OK")
        Ctl("btnup").PerformClick()
        Assert.Equal("Debe seleccionar un item de la lista.", Mensajes.Single())
        items(1).Selected = True
        ' Focus is set as well because both selection and focus are expected to follow the moved
        ' row.
        items(1).Focused = True
        Ctl("btnup").PerformClick()
        Assert.Equal("E:\b.mp3,E:\a.mp3,E:\c.mp3", Textos("ListView2"))
        Assert.Equal("b,a,c", Textos("ListView2", 1))
        ' The row objects keep their places and their texts are swapped, so the first row object
        ' now holds b and carries the selection and focus.
        Assert.True(items(0).Selected And items(0).Focused)
        ' Up at the top changes nothing; the two downs that follow give a,b,c and then a,c,b.
        Ctl("btnup").PerformClick()
        Ctl("btndown").PerformClick()
        Ctl("btndown").PerformClick()
        Assert.Equal("E:\a.mp3,E:\c.mp3,E:\b.mp3", Textos("ListView2"))
        ' Down on the last row leaves the order unchanged.
        Ctl("btndown").PerformClick()
        Assert.Equal("E:\a.mp3,E:\c.mp3,E:\b.mp3", Textos("ListView2"))
    End Sub

    <Fact>
    Sub CambiarDescripcion()
        Filas("ListView2", "E:\MUSIC\uno.mp3")(0).Selected = True
        ' The first double-click types the new description; the second edit, through the menu, is
        ' cancelled.
        Responder("Mi cancion|OK", "Cancel")
        Llamar(Ctl("ListView2"), "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("Mi cancion", Textos("ListView2", 1))
        Ctl("CMSChange").PerformClick()
        ' Cancelling keeps the earlier description instead of blanking it.
        Assert.Equal("Mi cancion", Textos("ListView2", 1))
        Assert.Equal(2, Mensajes.Count)
    End Sub

    <Fact>
    Sub OrdenarPorColumna()
        Filas("ListView2", "E:\b.mp3", "E:\c.mp3", "E:\a.mp3")
        ' The first click on a column sorts ascending, and a second click on the same column sorts
        ' descending.
        Llamar(Vista, "ListView2_ColumnClick", Ctl("ListView2"), New ColumnClickEventArgs(0))
        Assert.Equal("E:\a.mp3,E:\b.mp3,E:\c.mp3", Textos("ListView2"))
        Llamar(Vista, "ListView2_ColumnClick", Ctl("ListView2"), New ColumnClickEventArgs(0))
        Assert.Equal("E:\c.mp3,E:\b.mp3,E:\a.mp3", Textos("ListView2"))
    End Sub

    <Fact>
    Sub GuardarM3u8()
        Filas("ListView2", "E:\MUSIC\uno.mp3", "E:\MUSIC\Rock\dos.mp3")
        ' Cancelling the save dialog writes nothing into Carpeta.
        Responder("Cancel")
        Ctl("tsm3u8g").PerformClick()
        Assert.Empty(Directory.GetFiles(Carpeta))
        Responder(Carpeta + "/lista.m3u8|Save")
        Ctl("tsbm3u8").PerformClick()
        ' The file starts with the UTF-8 byte order mark.
        Assert.Equal(New Byte() {&HEF, &HBB, &HBF}, File.ReadAllBytes("lista.m3u8").Take(3).ToArray())
        ' A blank line follows the header, each entry is "#EXTINF:0," plus its description, and
        ' the paths lose their drive letter.
        Assert.Equal("#EXTM3U" & vbCrLf & vbCrLf & "#EXTINF:0,uno" & vbCrLf & "\MUSIC\uno.mp3" & vbCrLf & "#EXTINF:0,dos" & vbCrLf & "\MUSIC\Rock\dos.mp3" & vbCrLf, File.ReadAllText("lista.m3u8"))
    End Sub

    <Fact>
    Sub GuardarPlmYAbrirloDeNuevo()
        ' One Windows path containing ñ and one path already in ms0:/ form.
        Filas("ListView2", "E:\MUSIC\Año.mp3", "ms0:/MUSIC/Dos.mp3")
        Responder(Carpeta + "/E:\lista.plm|Save")
        Ctl("tsbplm").PerformClick()
        Dim texto() As String = File.ReadAllLines("E:\lista.plm")
        Assert.StartsWith("--Generado Con  Play List M 2.1 El ", texto(0))
        ' nombre is written in lower case, while ubicacion keeps the original case under ms0:/.
        Assert.Equal({"function playlistR()", "plnow =", "{", "{ nombre = ""año"", ubicacion = ""ms0:/MUSIC/Año.mp3"" },", "{ nombre = ""dos"", ubicacion = ""ms0:/MUSIC/Dos.mp3"" }", "}", "return plnow", "end"}, texto.Skip(1))
        Ctl("ToolStripButton3").PerformClick()
        ' Reading back takes the drive from the list's own path, so both rows gain the "E:"
        ' prefix.
        Llamar(Vista, "From_PLM", "E:\lista.plm")
        Assert.Equal("E:\MUSIC\Año.mp3,E:\MUSIC\Dos.mp3", Textos("ListView2"))
        ' Descriptions come from the file names with their case kept, not from the lower-cased
        ' nombre.
        Assert.Equal("Año,Dos", Textos("ListView2", 1))
        Assert.True(Guardables())
    End Sub

    <Fact>
    Sub AbrirM3u8Reemplazando()
        File.WriteAllText("E:\l.m3u8", "#EXTM3U" & vbCrLf & vbCrLf & "#EXTINF:0,uno" & vbCrLf & "\MUSIC\uno.mp3" & vbCrLf)
        Filas("ListView2", "E:\a.mp3", "E:\b.mp3")
        Dim ruta As String = Carpeta + "/E:\l.m3u8"
        ' After the open dialog, two No answers lead to the current rows being replaced by the
        ' file's entries.
        Responder(ruta + "|Open", "No", "No")
        Ctl("tsm3u8a").PerformClick()
        Assert.Equal(3, Mensajes.Count)
        Assert.Equal(Left(ruta, 2).Replace("/", "\") + "\MUSIC\uno.mp3", Textos("ListView2"))
        Assert.Equal("uno", Textos("ListView2", 1))
    End Sub

    <Fact>
    Sub AbrirPlmAgregando()
        File.WriteAllText("E:\l.plm", "plnow = { { nombre = ""x"", ubicacion = ""ms0:/MUSIC/uno.mp3"" } }")
        Filas("ListView2", "E:\a.mp3", "E:\b.mp3")
        Dim ruta As String = Carpeta + "/E:\l.plm"
        ' Yes keeps the existing rows and appends the loaded entries after them.
        Responder(ruta + "|Open", "Yes")
        Ctl("tsplma").PerformClick()
        Assert.Equal("E:\a.mp3,E:\b.mp3," + Left(ruta, 2).Replace("/", "\") + "\MUSIC\uno.mp3", Textos("ListView2"))
    End Sub

    <Fact>
    Sub ConvertirDesdeMenus()
        Filas("ListView1", "E:\MUSIC\uno.mp3", "E:\MUSIC\dos.wav")(1).Selected = True
        Ctl("ts3convertir").PerformClick()
        ' Both menu items queue the same selected row, and the duplicate is kept.
        Ctl("ConvertirToolStripMenuItem").PerformClick()
        Assert.Equal({"E:\MUSIC\dos.wav", "E:\MUSIC\dos.wav"}, Pendientes().Cast(Of String)())
        Assert.Equal("Agregado a la lista de conversion: E:\MUSIC\dos.wav", Ctl("tslbl2").Text)
    End Sub
End Class
