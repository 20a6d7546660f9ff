Imports PlayListM21

Public Class ProgramaTests
    <Fact>
    Sub ElInicioAbreLaVentanaPrincipalYSalirLaCierra()
        ' My.MyApplication is not public, so it is created by reflection with non-public
        ' constructors allowed.
        Dim app As Object = Activator.CreateInstance(GetType(frmMain).Assembly.GetType("PlayListM21.My.MyApplication"), True)
        Dim vista As frmMain = Nothing
        Dim menus As String = ""
        Dim porDefecto, cerrada As Boolean
        ' app.Run blocks this thread in the message loop, so a timer ticking every 200 ms does the
        ' checks from inside that loop.
        Dim reloj As New Timer()
        reloj.Interval = 200
        AddHandler reloj.Tick, Sub()
                                   vista = Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
                                   ' Keeps polling until the main form exists and is visible.
                                   If vista Is Nothing OrElse Not vista.Visible Then Return
                                   ' Stopped first so the handler runs its checks only once.
                                   reloj.Stop()
                                   porDefecto = vista Is MyForms().frmMain
                                   menus = String.Join(",", vista.MainMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
                                   ' The exit menu item should close the form, which is then
                                   ' checked through IsDisposed.
                                   Ctl(vista, "tsexit").PerformClick()
                                   cerrada = vista.IsDisposed
                                   ' Closes the form if exit did not, so Run returns and the test
                                   ' does not hang.
                                   If Not cerrada Then vista.Close()
                               End Sub
        reloj.Start()
        app.Run(New String() {})
        Assert.True(porDefecto)
        Assert.Equal("Archivo,Lista", menus)
        Assert.True(cerrada)
    End Sub

    <Fact>
    Sub AcercaDeMuestraSplash()
        Dim vista As frmMain = MyForms().frmMain
        vista.Show()
        Dim texto As String = Nothing
        ' Set up before the click, since the form it handles appears during the click; closing it
        ' lets the click return.
        Responder(New Action(Of Form)(Sub(f)
                                          texto = f.Controls(0).Text
                                          f.Close()
                                      End Sub))
        Ctl(vista, "tsabout").PerformClick()
        Assert.Equal("Acerca De...", Mensajes.Single())
        ' The splash's first control must show the same text as the main form's tslbl1 label.
        Assert.Equal(Ctl(vista, "tslbl1").Text, texto)
        vista.Close()
    End Sub
End Class
