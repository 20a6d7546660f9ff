Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lo que las pruebas comparten: las formas del programa tal como él las crea, sus controles y
''' métodos privados, y las respuestas a sus diálogos modales.
''' </summary>
Module Ayudas
    Const Privado As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static

    ''' <summary>My.Forms del programa: frmMain, aEncoder y splash como los crea él.</summary>
    Function MyForms() As Object
        Return GetType(PlayListM21.frmMain).Assembly.GetType("PlayListM21.My.MyProject").GetProperty("Forms", Privado).GetValue(Nothing)
    End Function

    ''' <summary>Un control o campo Friend o Private de un objeto.</summary>
    Function Ctl(ByVal objeto As Object, ByVal nombre As String) As Object
        Dim p As PropertyInfo = objeto.GetType().GetProperty(nombre, Privado)
        If p IsNot Nothing Then Return p.GetValue(objeto)
        Return objeto.GetType().GetField(nombre, Privado).GetValue(objeto)
    End Function

    Function Llamar(ByVal objeto As Object, ByVal nombre As String, ByVal ParamArray args() As Object) As Object
        Return objeto.GetType().GetMethod(nombre, Privado).Invoke(objeto, args)
    End Function

    ''' <summary>Los textos de los diálogos que contestó Responder, en orden.</summary>
    Public Mensajes As New List(Of String)
    Dim respuestas As New Queue(Of Object)
    Dim reloj As Timer

    ''' <summary>
    ''' Contesta los próximos diálogos modales como lo haría el usuario, uno por respuesta: "Yes",
    ''' "No", "OK" o "Cancel" pulsan ese botón; "texto|Botón" escribe el texto en la caja de texto o
    ''' en el nombre de archivo (o elige esa carpeta) y luego pulsa el botón; una Action(Of Form)
    ''' hace con el diálogo lo que ella diga.
    ''' </summary>
    Sub Responder(ByVal ParamArray lista() As Object)
        Mensajes.Clear()
        respuestas = New Queue(Of Object)(lista)
        If reloj IsNot Nothing Then reloj.Dispose()
        reloj = New Timer()
        reloj.Interval = 150
        AddHandler reloj.Tick, AddressOf Contestar
        reloj.Start()
    End Sub

    Private Sub Contestar(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal And x.Visible)
        If f Is Nothing Then Return
        Dim texto As Object = f.GetType().GetField("msgbox_text", Privado)?.GetValue(f)
        Mensajes.Add(If(texto, f.Text))
        ' Un diálogo que la prueba no esperaba se cancela, para que falle en vez de quedarse colgada.
        If respuestas.Count = 0 Then
            f.DialogResult = DialogResult.Cancel
            Return
        End If
        Dim respuesta As Object = respuestas.Dequeue()
        If TypeOf respuesta Is Action(Of Form) Then
            CType(respuesta, Action(Of Form))(f)
            Return
        End If
        Dim partes() As String = respuesta.Split("|"c)
        If partes.Length = 2 Then
            Dim dueno As Object = f.GetType().GetField("owner", Privado)?.GetValue(f)
            If TypeOf dueno Is FolderBrowserDialog Then
                dueno.SelectedPath = partes(0)
            Else
                f.Controls.OfType(Of Control)().First(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType().Name <> "DirComboBox")).Text = partes(0)
            End If
        End If
        f.Controls.OfType(Of Button)().First(Function(b) b.Text = partes.Last()).PerformClick()
    End Sub

    ''' <summary>Espera a que se cumpla la condición, atendiendo los mensajes de las formas.</summary>
    Sub Esperar(ByVal hecho As Func(Of Boolean), Optional ByVal segundos As Integer = 60)
        Dim limite As Date = Now.AddSeconds(segundos)
        While Not hecho() And Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.True(hecho(), "tiempo agotado")
    End Sub
End Module
