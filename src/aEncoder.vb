''' <summary>
''' Collects audio file paths in the list view lvA and converts them to MP3 by running ffmpeg.exe
''' through the background worker BGW1. Paths come from dropped files, a recursive folder scan, or
''' two kinds of playlist file. The shared flag busca decides what BGW1_DoWork does: scan mifolder
''' into searchResults, or run ffmpeg with the arguments in AParametros. BGW1_RunWorkerCompleted
''' then either fills lvA from the scan, or advances current and marks the finished item; while Lote
''' is set it builds arguments for the next item and restarts the worker, so a batch is a chain of
''' one-file jobs. While ffmpeg runs, AConversion reads its error stream for the total duration and
''' the current time, and uses them to drive PB1 and the two labels.
''' </summary>
Public Class aEncoder
    ''' <summary>
    ''' Path of the last .plf list opened through FixtxtToolStripMenuItem; when chkBorrar is
    ''' checked, BorraLista deletes it once a batch ends.
    ''' </summary>
    Dim infile As String                                                                                  ' El Sono En Inglés De MP3 Fix
    ''' <summary>
    ''' Drops the first 2 characters, or the first 4 when IsMS is True; "C:\a\b.mp3" gives
    ''' "\a\b.mp3". Text shorter than the cut makes Right receive a negative length, which raises
    ''' ArgumentException.
    ''' </summary>
    Private Function Quitar_disco(ByVal texto As String, Optional ByVal IsMS As Boolean = False) As String ' Esta Es De MP3 Fix 
        If IsMS = False Then
            Return Microsoft.VisualBasic.Right(texto, Len(texto) - 2)
        Else
            Return Microsoft.VisualBasic.Right(texto, Len(texto) - 4)
        End If
    End Function
    ''' <summary>
    ''' Returns the last path segment without its extension: "C:\m\song.wma" gives "song" and
    ''' "a.flac" gives "a".
    ''' </summary>
    Private Function Nombre_Archivo(ByVal texto As String) As String
        Dim Coleccion() As String
        Coleccion = Split(texto, "\")
        Dim Nombre As String = Coleccion(UBound(Coleccion))
        Return Microsoft.VisualBasic.Left(Nombre, Len(Nombre) - Len(IO.Path.GetExtension(Nombre)))
    End Function
    ''' <summary>
    ''' Splits on "/" and always cuts the last 4 characters, so it assumes a dot plus a three-letter
    ''' extension: "x/y/song.mp3" gives "song", but "x/song.flac" gives "song.".
    ''' </summary>
    Private Function Nombre_ArchivoMS(ByVal texto As String) As String
        Dim Coleccion() As String
        Coleccion = Split(texto, "/")
        Return Microsoft.VisualBasic.Left(Coleccion(UBound(Coleccion)), Len(Coleccion(UBound(Coleccion))) - 4)
    End Function
    ''' <summary>
    ''' Turns forward slashes from list entries into backslashes so the result reads as a Windows
    ''' path.
    ''' </summary>
    Private Function SeparadorEx(ByVal Texto As String) As String
        Return Texto.Replace("/"c, "\"c)
    End Function
    ''' <summary>
    ''' Reads the whole playlist as UTF-8 and splits it at every double quote. Each quoted value
    ''' becomes its own element, and elements whose first three characters are MS0 (any case) are
    ''' taken as file entries.
    ''' </summary>
    Private Sub From_PLM(ByVal Archivo As String)
        Dim Prefijo, AFile As String
        Dim Partes() As String
        Dim item As ListViewItem
        Using reader As New System.IO.StreamReader(Archivo, System.Text.Encoding.UTF8)
            Dim sData As String = reader.ReadToEnd()
            Dim Coleccion() As String
            Coleccion = Split(sData, Chr(34))                                                                               ' Divide En MS0
            For x As Integer = 0 To UBound(Coleccion)
                Prefijo = UCase(Microsoft.VisualBasic.Left(Coleccion(x), 3)).Trim
                If (Prefijo = "MS0") Then
                    Partes = Split(Coleccion(x), Chr(34))                                                                    ' divide el Restante
                    ' Prefixes the entry with the first two characters of the playlist's own path,
                    ' its drive such as "E:", after dropping the entry's first four characters.
                    ' For example, "MS0:/Music/b.wma" in "E:\l.plm" becomes "E:\Music\b.wma" once
                    ' SeparadorEx runs.
                    AFile = Microsoft.VisualBasic.Left(Archivo, 2) + Quitar_disco(Partes(0), True)                           ' Agrega La Unidad La letra Del Disco Duro Al Archivo
                    item = lvA.Items.Add(SeparadorEx(AFile.Trim), 0)
                    item.SubItems.AddRange(New String() {"Falta Convertir"})                          ' Agrega A La Listbox
                End If
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Written by findF on the worker thread and read by BGW1_RunWorkerCompleted on the form's
    ''' thread; it is Nothing after a failed scan.
    ''' </summary>
    Dim searchResults As System.Collections.ObjectModel.ReadOnlyCollection(Of String)                            ' Colecta Todos Los Nombres De Las Carpetas Y Sub-Carpetas Con Archivos
    Private Sub findF(ByVal folder As String)
        Try
            ' Lists every file under folder, recursively. Any exception, such as an unreadable
            ' subfolder, discards the whole result.
            searchResults = My.Computer.FileSystem.GetFiles(folder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
        Catch ex As Exception
            searchResults = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Play List M")
        End Try
    End Sub
    Private Sub ReadFix(ByVal Archivo As String)                                                                            ' Lee
        Dim item As ListViewItem
        ' Unlike From_PLM, this reads the list in the system's default encoding, one line at a
        ' time.
        Using reader As New System.IO.StreamReader(Archivo, System.Text.Encoding.Default)
            Dim stext As String
            While reader.Peek <> -1                                                                                   ' Aun Hay Archivo
                stext = reader.ReadLine.Trim
                ' LCase("ms0") is already lowercase and StartsWith is case-sensitive here, so only
                ' lines beginning with lowercase "ms0" are taken.
                If stext.Length <> 0 And stext.StartsWith(LCase("ms0")) Then
                    ' Slashes are converted first, then the first four characters are dropped and
                    ' the list file's drive is prefixed: "ms0:/a/b.wma" in a list on F: gives
                    ' "F:\a\b.wma".
                    item = lvA.Items.Add(Microsoft.VisualBasic.Left(Archivo, 2) + Quitar_disco(SeparadorEx(stext), True), 0)
                    item.SubItems.AddRange(New String() {"Falta Convertir"})                          ' Agrega A La Listbox
                End If
            End While
        End Using
    End Sub
    Private Sub BorraLista(ByVal Archivo As String)
        ' Deletes only files ending in .plf, in any case. Errors are ignored so that a missing or
        ' locked list does not stop the end-of-batch steps.
        If Microsoft.VisualBasic.Right(Archivo, 4).ToLower = ".plf" Then
            Try
                My.Computer.FileSystem.DeleteFile(Archivo)                                                        ' No Usar .Visualbasic.Kill
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reads the first 11 characters as hours:minutes:seconds and returns total seconds as text.
    ''' For example, "00:01:30.50" gives 0 + 60 + 30.5 = "90.5". Horas is a Short, so the hour field
    ''' must stay below 10 (9 * 3600 = 32400 fits).
    ''' </summary>
    Private Function CurrentTA(ByVal LineA As String) As String                                                 ' Tiempo Actual En Segundos
        Dim Partes() As String
        Dim Horas, Minutos As Short
        Dim Segundos As Double
        Dim Tiempo As String = Mid(LineA, 1, 11)
        Partes = Split(Tiempo, ":")
        Horas = Partes(0) * 3600
        Minutos = Partes(1) * 60
        Segundos = Partes(2)
        Dim Total As Double = Horas + Minutos + Segundos
        Return CStr(Total)
    End Function
    Private Function ATiempo(ByVal ATexto As String) As String
        Dim Largo As Integer = Len(ATexto)
        ' Removes the last 8 characters. On an ffmpeg progress line, the text after the second "="
        ' is such as "00:01:30.50 bitrate", so this leaves "00:01:30.50".
        Return Microsoft.VisualBasic.Left(ATexto, Largo - 8)
    End Function
    Private Function TotalTA(ByVal ALine As String) As Integer                                                   ' Duracion Total En Segundos
        Dim Partes() As String
        Dim Horas, Minutos As Short
        Dim Segundos As Double
        ' On ffmpeg's "  Duration: 00:03:25.40, ..." line, the time starts at character 13.
        ' Seconds are rounded by CInt, so this example gives 180 + 25 = 205.
        Dim Tiempo As String = Mid(ALine, 13, 11)
        Partes = Split(Tiempo, ":")
        Horas = Partes(0) * 3600
        Minutos = Partes(1) * 60
        Segundos = Partes(2)
        Dim Total As Double = Horas + Minutos + CInt(Segundos)
        Return CInt(Total)
    End Function
    Private Sub AConversion()
        ' AConversion runs on BGW1's worker thread, so its writes to the labels and PB1 go through
        ' Invoke and run on the form's thread.
        Dim Linea As String
        Dim Info As New ProcessStartInfo
        Dim Lector As System.IO.StreamReader
        Dim Partes() As String
        With Info
            ' The name has no folder. aEncoder_Load makes sure a copy exists in
            ' Application.StartupPath.
            .FileName = "ffmpeg.exe"
            .Arguments = AParametros
            .UseShellExecute = False
            .WindowStyle = ProcessWindowStyle.Hidden
            ' Only StandardError is read below; ffmpeg writes the input's duration and its
            ' progress lines there.
            .RedirectStandardError = True
            .RedirectStandardOutput = True
            .CreateNoWindow = True
        End With
        ' One Process object is reused for every file; each job gives it fresh StartInfo and
        ' starts it again.
        With AFfmpeg
            .StartInfo = Info
            .Start()
        End With
        With Me
            Lector = AFfmpeg.StandardError                                                                      ' FFmpeg Escribe El Progreso Aqui
            Do
                ' Cancellation is checked once per line read, and it returns without waiting for
                ' ffmpeg.
                If .BGW1.CancellationPending Then Exit Sub
                Linea = Lector.ReadLine
                If UCase(Mid(Linea, 1, 10)) = "  DURATION" And Not Linea Is Nothing Then
                    .Invoke(New MethodInvoker(Sub()
                                                  .lbltt.Text = TotalTA(Linea).ToString
                                                  ' The bar counts hundredths of a second so
                                                  ' fractional progress shows: 205 s gives MaxValue
                                                  ' 20500 and a second segment from 14350.
                                                  .PB1.MaxValue = TotalTA(Linea) * 100
                                                  .PB1.Segment2StartThreshold = TotalTA(Linea) * 100 * 0.7
                                              End Sub))
                End If
                If UCase(Mid(Linea, 1, 5)) = "SIZE=" And Not Linea Is Nothing Then
                    Partes = Split(Linea, "=")
                    .Invoke(New MethodInvoker(Sub()
                                                  ' Partes(2) is the text after the second "=", which
                                                  ' holds the current time; "00:01:30.50 bitrate"
                                                  ' shows 90.5 and sets PB1 to 9050.
                                                  .lblct.Text = CurrentTA(ATiempo(Partes(2)))
                                                  .PB1.Value = CurrentTA(ATiempo(Partes(2))) * 100
                                              End Sub))
                End If
            Loop Until AFfmpeg.HasExited And (String.Compare(Linea, "") = 0 Or Linea Is Nothing)
            ' Resets the labels and PB1 after every file, so each conversion starts from zero.
            .Invoke(New MethodInvoker(Sub()
                                          .lblct.Text = "Esperando"
                                          .lbltt.Text = "Esperando"
                                          PB1.Value = 0
                                      End Sub))
        End With
    End Sub
    Dim mifolder As String
    ''' <summary>
    ''' Set on the form's thread before each RunWorkerAsync: True makes the worker scan mifolder,
    ''' False makes it run ffmpeg.
    ''' </summary>
    Dim busca As Boolean
    ''' <summary>
    ''' True while a batch started by TSCAMP3 is running, so that RunWorkerCompleted chains the next
    ''' item.
    ''' </summary>
    Dim Lote As Boolean = False
    ''' <summary>
    ''' Runs on the worker thread, and takes exactly one of the two jobs according to busca.
    ''' </summary>
    Private Sub BGW1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW1.DoWork
        If busca = False Then AConversion()
        If busca = True Then findF(mifolder)
    End Sub
    ''' <summary>
    ''' Closing goes through aEncoder_FormClosing, which refuses to close while BGW1 is busy.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub aEncoder_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Runs however the form ends, including the Dispose in aEncoder_FormClosing, so frmMain
        ' comes back.
        frmMain.Visible = True
    End Sub

    ''' <summary>
    ''' True while BGW1 runs a job, after asking the user to wait. BGW1 runs one job at a time.
    ''' </summary>
    Private Function Ocupado() As Boolean
        Ocupado = BGW1.IsBusy
        If Ocupado Then MsgBox("Se Esta Relizando Una Conversion, Espera Un Momento", vbExclamation, "Play List M 2.1")
    End Function

    Private Sub aEncoder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Ocupado() Then
            ' Keeps the form open while the worker and ffmpeg are still writing to its controls.
            e.Cancel = True
        Else
            frmMain.Show()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Number of conversions finished since the last reset. In a batch it is also the index of the
    ''' next item and ProgressBar1's value.
    ''' </summary>
    Dim current As Integer = 0 ' Necesit Bajarla
    Private Sub aEncoder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Bitrates in kbps; Armar_Parametros reads the chosen Text, and index 4 selects 128.
        With ComboBox1                              ' Pone Los Valores De Bitrate
            .Items.Add(64)
            .Items.Add(80)
            .Items.Add(96)
            .Items.Add(112)
            .Items.Add(128)
            .Items.Add(160)
            .Items.Add(192)
            .Items.Add(224)
            .Items.Add(256)
            .Items.Add(320)
            .SelectedIndex = 4
        End With
        ' Sample rates in Hz; index 3 selects 44100.
        With ComboBox2  ' Pone Los Valores De La Frecuencia
            .Items.Add(22050)
            .Items.Add(24000)
            .Items.Add(32000)
            .Items.Add(44100)
            .Items.Add(48000)
            .SelectedIndex = 3
        End With
        ' Channel count for -ac; index 1 selects 2.
        With ComboBox3
            .Items.Add(1)
            .Items.Add(2)
            .SelectedIndex = 1
        End With
        If Not (pendientes.Count = 0) Then          ' Carga Los Archvios Pendientes
            ' pendientes is read from index 1 through Count. After loading, it is cleared and
            ' faltan is reset, so the items load only once.
            For x As Integer = 1 To pendientes.Count
                Dim item As ListViewItem
                item = lvA.Items.Add(pendientes(x), 0)
                item.SubItems.AddRange(New String() {"Falta Convertir"})           ' Agrega A La Listbox
            Next
            pendientes.Clear()
            faltan = False                                                        ' ya los carga neva false su estado
        End If
        ' AConversion starts "ffmpeg.exe" with no folder, so a copy is expected next to the
        ' application.
        If Not My.Computer.FileSystem.FileExists(Application.StartupPath + "\ffmpeg.exe") Then
            Select Case MsgBox("No Se Puede Encontrar FFmpeg.exe" + Chr(13) + "Quieres Buscarlo?", vbCritical + MsgBoxStyle.YesNo, "Manager 3")
                Case MsgBoxResult.Yes
                    Dim o As New OpenFileDialog
                    o.Filter = "FFmpeg.exe|ffmpeg.exe"
                    o.Title = "Buscar FFmpeg.exe"
                    o.ShowDialog()
                    ' A cancelled dialog leaves FileName empty, and End then stops the whole
                    ' application.
                    If Not o.FileName.Length = 0 Then
                        My.Computer.FileSystem.CopyFile(o.FileName, Application.StartupPath + "\ffmpeg.exe")
                    Else
                        MsgBox("FFmpeg es necesario para realizar las conversiones descargalo y vuelve a ejecutar el programa", vbCritical, "Manager 3")
                        End
                    End If
                    o.Dispose()
                Case MsgBoxResult.No
                    MsgBox("FFmpeg es necesario para realizar las conversiones descargalo y vuelve a ejecutar el programa", vbCritical, "Manager 3")
                    frmMain.Visible = True
                    ' FormClosing disposes the form, so a close inside Load would leave ShowDialog with a
                    ' disposed form. The close waits until the dialog runs.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End Select
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim nb As New FolderBrowserDialog
        nb.Description = "Selecciona Una Carpeta Para Guardar Los Archivos"
        nb.RootFolder = System.Environment.SpecialFolder.Desktop
        If nb.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Stores the folder with a trailing backslash for the conversions that read TextBox1.
            TextBox1.Text = nb.SelectedPath + "\"
        End If
        nb.Dispose()
    End Sub
    ''' <summary>
    ''' AParametros is set on the form's thread before each RunWorkerAsync and read by AConversion
    ''' on the worker thread.
    ''' </summary>
    Dim AFfmpeg As New System.Diagnostics.Process
    Dim AParametros As String
    ''' <summary>
    ''' ffmpeg's arguments that turn Entrada into the MP3 file Salida with the bitrate, frequency and
    ''' channels chosen in the three combo boxes.
    ''' </summary>
    Private Function Armar_Parametros(ByVal Entrada As String, ByVal Salida As String) As String
        ' -y overwrites an existing output and -vn drops any video; quotes keep paths with spaces
        ' whole. Choosing 128, 44100 and 2 gives "-ab 128k -ar 44100 -ac 2".
        Return "-y -i " + Chr(34) + Entrada + Chr(34) + " -vn -acodec libmp3lame    -ab " + ComboBox1.Text + "k -ar " + ComboBox2.Text + " -ac " + ComboBox3.Text + " " + Chr(34) + Salida + Chr(34)
    End Function
    ''' <summary>
    ''' Set by TSCAMP3 with a trailing backslash, and reused by every item chained in the same
    ''' batch.
    ''' </summary>
    Dim oDir As String ' Carpeta De Archvios Convertidos Modo Batch
    ''' <summary>
    ''' Runs on the form's thread after each worker job, so it can touch controls directly.
    ''' </summary>
    Private Sub BGW1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BGW1.RunWorkerCompleted
        ' On a single-line If all three statements depend on the condition, so only conversions
        ' advance current and the bar.
        If busca = False Then current += 1 : ProgressBar1.Value = current : TSlbl1.Text = "Convirtiendo"
        If busca = True Then                      ' Si Esta en la seccion de Buscar Carpeta
            ' A scan replaces the list; each file found gets the pending status.
            lvA.Items.Clear()
            If searchResults Is Nothing OrElse searchResults.Count < 1 Then
                MsgBox("No Hay Archivos", vbExclamation, "ZENTEVEL 2011")
            Else
                Try                                                                                                      ' Lista Los Archivos
                    For Each PLM As String In searchResults                                                              ' Recorre La Colección (Variable PLM Contine Archvio +Dirección)
                        Dim mitem As ListViewItem                                                                        ' Crea Un Elemento
                        mitem = lvA.Items.Add(PLM, 0)                                                                    ' Copia El Valor Actual A Una Linea Del ListView
                        mitem.SubItems.AddRange(New String() {"Falta Convertir"})                                        ' Agrega A La Listbox
                    Next
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "ZENTEVEL Corp 2011")
                End Try
            End If
        End If
        ' A list is finished when current reaches the item count: with 3 items, the third
        ' completion makes current 3. A single conversion that brings current up to the count also
        ' ends here.
        If (current = lvA.Items.Count) And (busca = False) Then ' AQUI TERMINO UNA LISTA
            If chkBorrar.Checked = True Then BorraLista(infile)
            ProgressBar1.Value = 0
            Lote = False
            TSlbl1.Text = "Parte De Play List M 2.1"
            current = 0
            lvA.Items.Clear()
            Lote = False
            ToolStrip1.Enabled = True
            MsgBox("Terminado", MsgBoxStyle.Information, "Play List M 2.1")  ' Se Termino De Convertir
            If Not (Lote) Then
                ProgressBar1.Maximum = 0
                ProgressBar1.Value = 0
            End If
        ElseIf Not (busca) And Lote Then ' Carga El Siguente Y Datos Y Comienza Denuevo
            ' current has already been increased, so it now points at the next item to convert and
            ' current - 1 at the one just finished. For example, with 3 items, after the first run
            ' current is 1, item 0 is marked "Listo" and this builds the arguments for item 1.
            AParametros = Armar_Parametros(lvA.Items(current).Text, oDir + Nombre_Archivo(lvA.Items(current).Text) + ".MP3")
            Dim item As ListViewItem                                                                         ' Actualiza El Estado
            item = lvA.Items(current - 1)
            ' Items added by lvA_DragDrop have no status subitem, so one is added instead of
            ' updated.
            If item.SubItems.Count > 1 Then item.SubItems(1).Text = "Listo" Else item.SubItems.Add("Listo")
            busca = False
            ' IsBusy is already False inside RunWorkerCompleted, so the worker can be restarted
            ' from here.
            BGW1.RunWorkerAsync()
        End If
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
    ' **********************************************************  Esta Sección los Eventos De los ListView
    Private Sub lvA_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvA.DragDrop
        ' Dropped paths get no status subitem; BGW1_RunWorkerCompleted adds one when the item is
        ' marked done.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files() As String = e.Data.GetData(DataFormats.FileDrop)
            For i As Integer = 0 To files.Length - 1
                lvA.Items.Add(files(i), 0)                                      ' Carga Los Archivos
                lvA.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            Next
        End If
    End Sub
    Private Sub lvA_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvA.DragEnter
        ' Without a drop effect set here, the DragDrop event would not fire.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.All ' Lo Ponemos En All Y Así Evitamos Un Error Molesto
    End Sub
    ' __________________________________________________________________________________________
    Private Sub TSCAMP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSCAMP3.Click
        If Ocupado() Then Exit Sub
        Dim nb As New FolderBrowserDialog
        nb.Description = "Selecciona Una Carpeta Para Guardar Los Archivos"
        If lvA.Items.Count = 0 Then
            MsgBox("No Hay Elementos Que Procesar", vbExclamation)
            Exit Sub
        End If
        ' The bar counts items, since RunWorkerCompleted adds one per finished file.
        ProgressBar1.Maximum = lvA.Items.Count
        If TextBox1.Text.Length = 0 Then
            nb.RootFolder = System.Environment.SpecialFolder.Desktop        ' Pone El Directorio en el Desktop
            If nb.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBox1.Text = nb.SelectedPath
                ' TextBox1 gets the path without a backslash, while oDir gets one, since output
                ' names are appended to it.
                oDir = TextBox1.Text + "\"                                  ' La Salida
            Else
                Exit Sub
            End If
        Else ' Caso Contrario Tomo La Carpeta De Para Guardar
            oDir = TextBox1.Text + "\"
        End If
        Lote = True
        busca = False
        ' A batch counts from its first item, whatever single conversions counted before it.
        current = 0
        ' Only the first item is started here; RunWorkerCompleted chains the others while Lote
        ' stays True.
        AParametros = Armar_Parametros(lvA.Items(0).Text, oDir + Nombre_Archivo(lvA.Items(0).Text) + ".mp3")
        BGW1.RunWorkerAsync()
        nb.Dispose()
    End Sub
    ''' <summary>
    ''' Converts only the first selected item and leaves Lote unchanged, so no chaining follows.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim selitem As ListViewItem
        If Ocupado() Then Exit Sub
        If lvA.SelectedItems.Count > 0 Then
            selitem = lvA.SelectedItems(0)
        Else
            MsgBox("No Hay Nada Seleccionado", vbInformation)
            Exit Sub
        End If
        ' A single conversion also advances current and ProgressBar1, so the bar is measured in items
        ' here too.
        ProgressBar1.Maximum = lvA.Items.Count
        If TextBox1.Text.Length <> 0 Then
            ' With a folder in TextBox1, the output is named after the source, in that folder.
            AParametros = Armar_Parametros(selitem.Text, TextBox1.Text + "\" + Nombre_Archivo(selitem.Text) + ".mp3")
            busca = False
            BGW1.RunWorkerAsync()
        Else
            With SFD1
                .Filter = "Formato MP3 (LAME)|*.mp3"
                .FileName = ""
                ' Without a folder, the user picks the output file; the dialog's result is not
                ' checked.
                .ShowDialog()
            End With
            AParametros = Armar_Parametros(selitem.Text, SFD1.FileName)
            busca = False
            BGW1.RunWorkerAsync()
        End If
        SFD1.Dispose()
    End Sub
    ''' <summary>
    ''' Scans on the worker thread; the files found are listed in BGW1_RunWorkerCompleted.
    ''' </summary>
    Private Sub tsmicarpeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmicarpeta.Click
        ' BGW1 runs one job at a time, and busca must not change while it runs.
        If Ocupado() Then Exit Sub
        Dim nb As New FolderBrowserDialog
        nb.Description = "Selecciona Una Carpeta Con Archivos De Audio. (wma,aac,ogg,wav,etc)"
        nb.RootFolder = System.Environment.SpecialFolder.Desktop
        If nb.ShowDialog = Windows.Forms.DialogResult.OK Then
            mifolder = nb.SelectedPath
            busca = True
            BGW1.RunWorkerAsync()
            nb.Dispose()
        End If
    End Sub

    Private Sub FixtxtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FixtxtToolStripMenuItem.Click
        Dim openFD1 As New OpenFileDialog
        openFD1.Filter = "Archivo PLF|*.plf"
        openFD1.Title = "Abrir Archivo Con Lista De Pendientes Mp3 Fix"
        openFD1.ShowDialog()
        If Not openFD1.FileName.Length = 0 Then
            ' Kept in infile so that BorraLista can delete this list once its batch ends; the
            ' entries are added to the current list.
            infile = openFD1.FileName
            ReadFix(infile)
        End If
        openFD1.Dispose()
    End Sub

    Private Sub ListaPLMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaPLMToolStripMenuItem.Click
        Dim openFD1 As New OpenFileDialog
        openFD1.Filter = "Lista De Reproduccion PLM|*.plm"
        openFD1.Title = "Abrir Lista De Reproduccion"
        openFD1.ShowDialog()
        ' infile is not set here, so a .plm list is never deleted after its batch.
        If Not openFD1.FileName.Length = 0 Then From_PLM(openFD1.FileName)
        openFD1.Dispose()
    End Sub
    ' Para Borrar
    Private Sub lvA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvA.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Removes only the first selected item, even when several are selected.
            If lvA.Items.Count >= 1 And Not lvA.SelectedItems.Count = 0 Then lvA.Items.Remove(lvA.SelectedItems(0))
        End If
    End Sub
    ' Final de aEncoder
End Class
