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

    Protected Function Ctl(ByVal nombre As String) As Object
        Return Ayudas.Ctl(Vista, nombre)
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

    Protected Function Textos(ByVal lista As String, Optional ByVal columna As Integer = 0) As String
        Return String.Join(",", CType(Ctl(lista), ListView).Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(columna).Text))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Dispose()
        Next
        Pendientes().Clear()
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(Carpeta, True)
    End Sub
End Class
