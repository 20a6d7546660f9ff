Imports System.IO
Imports PlayListM21

''' <summary>
''' Base de las pruebas: cada una corre en una carpeta de trabajo nueva, con la ventana principal
''' que el programa crea (My.Forms.frmMain) ya abierta, y al final cierra todo.
''' </summary>
Public MustInherit Class Prueba
    Implements IDisposable

    Protected ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected ReadOnly Vista As frmMain

    Shared Sub New()
        ' El ffmpeg.exe de stubs/ queda junto a las pruebas; Mono lo busca por PATH.
        Environment.SetEnvironmentVariable("PATH", AppDomain.CurrentDomain.BaseDirectory + Path.PathSeparator + Environment.GetEnvironmentVariable("PATH"))
        ' Los diálogos de archivo de Mono empiezan en el Escritorio; si falta, al pulsar Abrir o Guardar
        ' muestran un aviso dentro del clic que el reloj de Responder no puede contestar.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
    End Sub

    Sub New()
        Directory.CreateDirectory(Carpeta)
        Directory.SetCurrentDirectory(Carpeta)
        Vista = MyForms().frmMain
        Vista.Show()
    End Sub

    ''' <summary>
    ''' El PSP de prueba: en Linux "E:\MUSIC" y "E:\PSP" son nombres de carpeta en la de trabajo,
    ''' así que con ellas esta es la unidad E: con un PSP. Devuelve sus tres archivos.
    ''' </summary>
    Protected Function PSP() As String()
        Directory.CreateDirectory("E:\PSP")
        Directory.CreateDirectory("E:\MUSIC/Rock")
        Dim archivos() As String = {"E:\MUSIC/uno.mp3", "E:\MUSIC/Rock/dos.mp3", "E:\MUSIC/tres.wav"}
        For Each a As String In archivos
            File.WriteAllText(a, "")
        Next
        Return archivos.Select(Function(a) Path.GetFullPath(a)).ToArray()
    End Function

    Protected Function Ctl(ByVal nombre As String, Optional ByVal forma As Form = Nothing) As Object
        Return Ayudas.Ctl(If(forma, Vista), nombre)
    End Function

    ''' <summary>La cola del programa de archivos por convertir.</summary>
    Protected Function Pendientes() As Collection
        Return GetType(frmMain).Assembly.GetType("PlayListM21.Globales").GetField("pendientes").GetValue(Nothing)
    End Function

    ''' <summary>Filas en una lista, como las deja el programa; en ListView2, con su descripción.</summary>
    Protected Function Filas(ByVal lista As String, ByVal ParamArray rutas() As String) As ListViewItem()
        Dim nuevas As New List(Of ListViewItem)
        For Each r As String In rutas
            Dim item As ListViewItem = CType(Ctl(lista), ListView).Items.Add(r)
            If lista = "ListView2" Then item.SubItems.Add(Split(Split(r.Replace("/", "\"), "\").Last(), ".")(0))
            nuevas.Add(item)
        Next
        Return nuevas.ToArray()
    End Function

    Protected Function Textos(ByVal lista As String, Optional ByVal columna As Integer = 0, Optional ByVal forma As Form = Nothing) As String
        Return String.Join(",", CType(Ctl(lista, forma), ListView).Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(columna).Text))
    End Function

    ''' <summary>
    ''' El convertidor como lo crea el programa, con el ffmpeg.exe que aEncoder_Load busca junto al
    ''' programa.
    ''' </summary>
    Protected Function Convertidor() As aEncoder
        File.WriteAllText(Application.StartupPath + "\ffmpeg.exe", "")
        Dim encoder As aEncoder = MyForms().aEncoder
        encoder.Show()
        Return encoder
    End Function

    Protected Function Ejecutar(ByVal programa As String, ByVal argumentos As String) As String
        Dim proceso As Process = Process.Start(New ProcessStartInfo(programa, argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim salida As String = proceso.StandardOutput.ReadToEnd()
        proceso.WaitForExit()
        Return salida.Trim()
    End Function

    ''' <summary>Un WAV de dos segundos hecho por ffmpeg.</summary>
    Protected Sub Wav(ByVal ruta As String)
        Ejecutar("ffmpeg", "-v error -y -f lavfi -i sine=duration=2 """ + ruta + """")
    End Sub

    ''' <summary>Códec, frecuencia, canales y bitrate de un archivo, según ffprobe.</summary>
    Protected Function Audio(ByVal ruta As String) As String
        Return Ejecutar("ffprobe", "-v error -show_entries stream=codec_name,sample_rate,channels,bit_rate -of csv=p=0 """ + ruta + """")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToArray()
            f.Dispose()
        Next
        Pendientes().Clear()
        File.Delete(Application.StartupPath + "\ffmpeg.exe")
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(Carpeta, True)
    End Sub
End Class
