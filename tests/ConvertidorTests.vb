Imports System.IO
Imports PlayListM21

''' <summary>Los trabajos de la ventana de conversión (aEncoder), con ffmpeg de verdad.</summary>
Public Class ConvertidorTests
    Inherits Prueba

    <Fact>
    Sub AbrirConvertidorConLosPendientes()
        ' An empty ffmpeg.exe beside the program is enough here: the converter opens without the
        ' find-FFmpeg question that BuscarFFmpegJuntoAlPrograma answers, and nothing is converted.
        File.WriteAllText(Application.StartupPath + "\ffmpeg.exe", "")
        Pendientes().Add("E:\MUSIC\uno.wav")
        Dim visto As String = Nothing
        ' Contestar only answers modal, visible forms, so this action runs while the converter is
        ' open as a dialog; it snapshots the window and then closes it.
        Responder(New Action(Of Form)(Sub(f)
                                          ' Snapshot: whether the main form is visible, the first
                                          ' and second columns of lvA, and the three combo texts.
                                          visto = String.Join(",", Vista.Visible, Textos("lvA", 0, f), Textos("lvA", 1, f), Ctl("ComboBox1", f).Text, Ctl("ComboBox2", f).Text, Ctl("ComboBox3", f).Text)
                                          f.Close()
                                      End Sub))
        Ctl("ToolStripButton4").PerformClick()
        ' While the converter is open the main form is hidden; the queued path fills the row, the
        ' status reads "Falta Convertir", and the combos start at 128, 44100 and 2.
        Assert.Equal("False,E:\MUSIC\uno.wav,Falta Convertir,128,44100,2", visto)
        ' Loading the queue into the converter empties the shared pendientes collection.
        Assert.Equal(0, Pendientes().Count)
        Assert.True(Vista.Visible)
    End Sub

    <Fact>
    Sub BuscarFFmpegJuntoAlPrograma()
        Dim junto As String = Application.StartupPath + "\ffmpeg.exe"
        ' The ffmpeg.exe next to the test assembly is the one the user picks in the file dialog.
        Dim copia As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ffmpeg.exe")
        ' The answers are, in order: Yes to the question, the path typed into the open dialog, and
        ' closing the converter once it appears.
        Responder("Yes", copia + "|Open", New Action(Of Form)(Sub(f) f.Close()))
        Ctl("ToolStripButton4").PerformClick()
        Assert.Equal("No Se Puede Encontrar FFmpeg.exe" + vbCr + "Quieres Buscarlo?", Mensajes(0))
        ' The chosen file is copied byte for byte to the program's folder.
        Assert.Equal(File.ReadAllBytes(copia), File.ReadAllBytes(junto))
        ' Deleting the copy makes the next click meet a missing ffmpeg.exe again.
        File.Delete(junto)
        ' The No answer declines the search, and OK dismisses the notice that FFmpeg is needed.
        Responder("No", "OK")
        Ctl("ToolStripButton4").PerformClick()
        Assert.Equal("FFmpeg es necesario para realizar las conversiones descargalo y vuelve a ejecutar el programa", Mensajes(1))
        ' Responder clears Mensajes, so this round shows exactly two dialogs: the question and the
        ' notice. The converter never opens.
        Assert.Equal(2, Mensajes.Count)
        Assert.True(Vista.Visible)
        Assert.False(File.Exists(junto))
    End Sub

    <Fact>
    Sub ElegirCarpetaDeSalida()
        Dim encoder As aEncoder = Convertidor()
        ' Contestar sees that the dialog belongs to a FolderBrowserDialog and sets its
        ' SelectedPath instead of typing into a text box.
        Responder(Carpeta + "|OK")
        Ctl("Button1", encoder).PerformClick()
        ' The chosen folder comes back with a backslash appended.
        Assert.Equal(Carpeta + "\", Ctl("TextBox1", encoder).Text)
    End Sub

    <Fact>
    Sub CargarListaMp3Fix()
        Dim encoder As aEncoder = Convertidor()
        ' The lines cover a lower-case ms0: prefix, an upper-case MS0: prefix, an empty line and a
        ' line with no prefix.
        File.WriteAllLines("E:\pendientes.plf", {"ms0:/MUSIC/uno.wav", "MS0:/MUSIC/dos.wav", "", "musica"})
        ' On Linux "E:\pendientes.plf" is a single file name, so the full path puts a slash before
        ' it.
        Dim ruta As String = Carpeta + "/E:\pendientes.plf"
        Responder(ruta + "|Open")
        Ctl("FixtxtToolStripMenuItem", encoder).PerformClick()
        ' The ms0:/ prefix of the first row is replaced by the first two characters of the list's
        ' path, followed by the backslashed remainder.
        Assert.Equal(Left(ruta, 2) + "\MUSIC\uno.wav", Textos("lvA", 0, encoder))
        Assert.Equal("Falta Convertir", Textos("lvA", 1, encoder))
    End Sub

    <Fact>
    Sub CargarListaPLM()
        Dim encoder As aEncoder = Convertidor()
        ' A one-entry list in the plm table form, with nombre and ubicacion keys.
        File.WriteAllText("E:\l.plm", "plnow = { { nombre = ""x"", ubicacion = ""ms0:/MUSIC/uno.wav"" } }")
        Dim ruta As String = Carpeta + "/E:\l.plm"
        Responder(ruta + "|Open")
        Ctl("ListaPLMToolStripMenuItem", encoder).PerformClick()
        ' Unlike the plf case, the expected prefix also has its slashes turned into backslashes.
        Assert.Equal(Left(ruta, 2).Replace("/", "\") + "\MUSIC\uno.wav", Textos("lvA", 0, encoder))
        Assert.Equal("Falta Convertir", Textos("lvA", 1, encoder))
    End Sub

    <Fact>
    Sub ColectarCarpeta()
        Dim encoder As aEncoder = Convertidor()
        Directory.CreateDirectory("vacia")
        ' The file in the nested folder shows that subfolders are searched too.
        Directory.CreateDirectory("audio/sub")
        File.WriteAllText("audio/a.wav", "")
        File.WriteAllText("audio/sub/b.ogg", "")
        ' This stale row must be gone afterwards, because collecting replaces the list rather than
        ' appending to it.
        Ctl("lvA", encoder).Items.Add("viejo")
        Responder(Carpeta + "/audio|OK")
        Ctl("tsmicarpeta", encoder).PerformClick()
        ' Collecting finishes in the background, so the test polls with Esperar, which keeps
        ' pumping window messages.
        Esperar(Function() Ctl("lvA", encoder).Items.Count = 2)
        Assert.Equal(Carpeta + "/audio/a.wav," + Carpeta + "/audio/sub/b.ogg", Textos("lvA", 0, encoder))
        ' The second round picks the empty folder, then OK dismisses the resulting notice.
        Responder(Carpeta + "/vacia|OK", "OK")
        Ctl("tsmicarpeta", encoder).PerformClick()
        ' Mensajes(0) is the folder dialog, so the notice arrives as the second entry.
        Esperar(Function() Mensajes.Count = 2)
        Assert.Equal("No Hay Archivos", Mensajes(1))
        ' An empty folder still clears the list.
        Assert.Equal(0, Ctl("lvA", encoder).Items.Count)
    End Sub

    <Fact>
    Sub SoltarArchivos()
        Dim encoder As aEncoder = Convertidor()
        Dim entrada As New DragEventArgs(New DataObject(DataFormats.FileDrop, {"/m/b.wav", "/m/a.ogg"}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        ' The handlers are called directly through reflection with no sender, which stands in for
        ' a real drag.
        Llamar(encoder, "lvA_DragEnter", Nothing, entrada)
        Assert.Equal(DragDropEffects.All, entrada.Effect)
        Llamar(encoder, "lvA_DragDrop", Nothing, entrada)
        ' The dropped files were given as b then a, but the rows come out sorted.
        Assert.Equal("/m/a.ogg,/m/b.wav", Textos("lvA", 0, encoder))
    End Sub

    <Fact>
    Sub QuitarConSuprimir()
        Dim encoder As aEncoder = Convertidor()
        Ctl("lvA", encoder).Items.Add("a.wav")
        ' Only the second row is selected, so Delete must remove just that row.
        Ctl("lvA", encoder).Items.Add("b.wav").Selected = True
        Llamar(encoder, "lvA_KeyDown", Nothing, New KeyEventArgs(Keys.Delete))
        Assert.Equal("a.wav", Textos("lvA", 0, encoder))
    End Sub

    ''' <summary>
    ''' Los nombres siguen la forma de Windows (Nombre_Archivo corta en "\"): los WAV se llaman
    ''' "E:\MUSIC\uno.wav" y la carpeta de salida "Salida" da "Salida\uno.mp3", nombres de un solo
    ''' archivo en Linux. Sin letra de unidad delante, que ffmpeg tomaría por un protocolo.
    ''' </summary>
    <Fact>
    Sub ConvertirTodoAMp3()
        Dim encoder As aEncoder = Convertidor()
        ' With an empty list, the convert-all button only shows a notice.
        Responder("OK")
        Ctl("TSCAMP3", encoder).PerformClick()
        Assert.Equal("No Hay Elementos Que Procesar", Mensajes.Single())
        Directory.CreateDirectory("audio")
        Wav("audio/E:\MUSIC\uno.wav")
        Wav("audio/E:\MUSIC\dos.wav")
        ' An empty list file: loading it adds no rows, and with chkBorrar checked it is expected
        ' to be deleted by the end.
        File.WriteAllText("E:\vacia.plf", "")
        ' One queue serves two clicks: the open dialog for the empty list, then the folder dialog
        ' for "audio".
        Responder(Carpeta + "/E:\vacia.plf|Open", Carpeta + "/audio|OK")
        Ctl("FixtxtToolStripMenuItem", encoder).PerformClick()
        Ctl("tsmicarpeta", encoder).PerformClick()
        Esperar(Function() Ctl("lvA", encoder).Items.Count = 2)
        ' Together with the two lines below, these indexes give the 96 kb/s, 22050 Hz mono output
        ' that the Audio check expects.
        Ctl("ComboBox1", encoder).SelectedIndex = 2
        Ctl("ComboBox2", encoder).SelectedIndex = 0
        Ctl("ComboBox3", encoder).SelectedIndex = 0
        Ctl("chkBorrar", encoder).Checked = True
        ' Las etiquetas se escriben en el hilo de la ventana, no en el del trabajador.
        Dim hilos As New List(Of Integer)
        ' The handler records the thread of each lbltt text change, so the test can compare them
        ' with its own thread afterwards.
        AddHandler CType(Ctl("lbltt", encoder), Label).TextChanged, Sub() hilos.Add(Threading.Thread.CurrentThread.ManagedThreadId)
        ' The answers are: "Salida" typed as the output folder, OK for the busy notice from the
        ' folder click below, and OK for "Terminado".
        Responder("Salida|OK", "OK", "OK")
        Ctl("TSCAMP3", encoder).PerformClick()
        ' Buscar una carpeta mientras se convierte se rechaza con el aviso, y el lote sigue.
        Ctl("tsmicarpeta", encoder).PerformClick()
        ' Three dialogs are expected: the output folder, the busy notice and the final
        ' "Terminado".
        Esperar(Function() Mensajes.Count = 3)
        Assert.Equal("Se Esta Relizando Una Conversion, Espera Un Momento", Mensajes(1))
        Assert.Equal("Terminado", Mensajes(2))
        Assert.NotEmpty(hilos)
        ' Every label update ran on the test's thread, which is the thread that owns the window.
        Assert.All(hilos, Sub(h) Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, h))
        ' The Windows-style joined names land as single files in Carpeta whose names contain
        ' "/Salida\".
        Dim salidas() As String = Directory.GetFiles(Carpeta).Where(Function(a) a.Contains("/Salida\")).OrderBy(Function(a) a).ToArray()
        ' The names are lowered because the extension's case can differ; ConvertirSeleccion
        ' expects ".MP3" past the first file.
        Assert.Equal({"dos.mp3", "uno.mp3"}, salidas.Select(Function(a) a.Split("\"c).Last().ToLower()))
        Assert.All(salidas, Sub(a) Assert.Equal("mp3,22050,1,96000", Audio(a)))
        Assert.False(File.Exists("E:\vacia.plf"))
        Assert.Equal(200, Ctl("PB1", encoder).MaxValue)
        Assert.Equal(140, Ctl("PB1", encoder).Segment2StartThreshold)
        Assert.Equal("Esperando", Ctl("lbltt", encoder).Text)
        ' After a finished batch the status label reads "Esperando" again and the list is empty.
        Assert.Equal(0, Ctl("lvA", encoder).Items.Count)
    End Sub

    <Fact>
    Sub ConvertirSeleccion()
        Dim encoder As aEncoder = Convertidor()
        Directory.CreateDirectory("audio")
        Wav("audio/E:\MUSIC\uno.wav")
        Wav("audio/E:\MUSIC\dos.wav")
        ' Colecta la carpeta "audio" y convierte su primer archivo a la carpeta de salida "Salida".
        Dim convertirPrimero = Sub()
                                   Responder(Carpeta + "/audio|OK")
                                   Ctl("tsmicarpeta", encoder).PerformClick()
                                   Esperar(Function() Ctl("lvA", encoder).Items.Count = 2)
                                   ' Setting TextBox1 directly skips the folder dialog; with
                                   ' TextBox1 empty, the save dialog is asked for instead.
                                   Ctl("TextBox1", encoder).Text = "Salida"
                                   ' The collected rows are sorted, so row 0 is dos.wav, as the
                                   ' Audio check below confirms.
                                   Ctl("lvA", encoder).Items(0).Selected = True
                                   Ctl("ToolStripButton1", encoder).PerformClick()
                                   ' The selection conversion runs on BGW1, so the test waits
                                   ' until that worker is no longer busy.
                                   Esperar(Function() Not Ctl("BGW1", encoder).IsBusy)
                               End Sub
        convertirPrimero()
        ' The untouched combos give their defaults: 128 kb/s, 44100 Hz and stereo.
        Assert.Equal("mp3,44100,2,128000", Audio("Salida\dos.mp3"))
        Ctl("TextBox1", encoder).Text = ""
        Ctl("lvA", encoder).Items(0).Selected = False
        Ctl("lvA", encoder).Items(1).Selected = True
        ' With no output folder set, the file name comes from the save dialog; OK then dismisses
        ' "Terminado".
        Responder(Carpeta + "/elegido.mp3|Save", "OK")
        Ctl("ToolStripButton1", encoder).PerformClick()
        Esperar(Function() Mensajes.Count = 2)
        Assert.Equal("Terminado", Mensajes(1))
        Assert.Equal("mp3,44100,2,128000", Audio("elegido.mp3"))
        ' Tras un lote terminado, una conversión suelta avanza la barra general sin salirse de ella.
        convertirPrimero()
        ' The bar value equals one here, not a count carried over from the earlier finished batch.
        Assert.Equal(1, Ctl("ProgressBar1", encoder).Value)
        ' Y un lote después de ella empieza por el primer archivo y los convierte todos (del segundo en
        ' adelante, con la extensión ".MP3").
        Responder("OK")
        Ctl("TSCAMP3", encoder).PerformClick()
        Esperar(Function() Mensajes.Count = 1)
        Assert.Equal("mp3,44100,2,128000", Audio("Salida\uno.MP3"))
    End Sub

    <Fact>
    Sub SalirDelConvertidor()
        Dim encoder As aEncoder = Convertidor()
        ' Hiding the main form lets the test check that leaving the converter shows it again.
        Vista.Hide()
        Directory.CreateDirectory("audio")
        File.WriteAllText("audio/a.wav", "")
        Responder(Carpeta + "/audio|OK", "OK")
        ' Collecting runs on BGW1, so the exit click right after it lands while the worker is
        ' still busy.
        Ctl("tsmicarpeta", encoder).PerformClick()
        ' While BGW1 is busy, exiting shows the busy notice and keeps the form alive.
        Ctl("ToolStripButton2", encoder).PerformClick()
        Assert.Equal("Se Esta Relizando Una Conversion, Espera Un Momento", Mensajes(1))
        Assert.False(encoder.IsDisposed)
        Esperar(Function() Not Ctl("BGW1", encoder).IsBusy)
        Ctl("ToolStripButton2", encoder).PerformClick()
        ' Once the worker is idle, the same button disposes the converter and brings the main form
        ' back.
        Assert.True(encoder.IsDisposed And Vista.Visible)
    End Sub

    <Fact>
    Sub LeeLosTiemposDeFFmpeg()
        Dim encoder As aEncoder = Convertidor()
        ' 00:03:25.40 gives 3*60 + 25 = 205 seconds, with the fraction dropped.
        Assert.Equal(205, Llamar(encoder, "TotalTA", "  Duration: 00:03:25.40, start: 0.000000, bitrate: 1411 kb/s"))
        ' Splitting on "=" makes partes(2) equal "01:01:02.50 bitrate", so the time comes with
        ' trailing text.
        Dim partes() As String = Split("size=    1024kB time=01:01:02.50 bitrate= 128.0kbits/s speed=40x", "=")
        ' 1*3600 + 1*60 + 2.5 = 3662.5, returned as text.
        Assert.Equal("3662.5", Llamar(encoder, "CurrentTA", Llamar(encoder, "ATiempo", partes(2))))
    End Sub
End Class
