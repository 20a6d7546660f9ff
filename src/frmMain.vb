' Builds playlists for a device whose drive root has both a MUSIC and a PSP folder. Get_now scans
' drive letters into tscbo1, and a BackgroundWorker then lists every file under the chosen drive's
' MUSIC folder in ListView1. The user moves MP3 files into ListView2, the playlist, by
' double-click, button or drag and drop; its column 0 holds the full path and column 1 a
' description that starts as the file name without extension. OFW and CFW write ListView2 as an
' M3U8 or PLM file with the drive letter replaced by a device-relative path. From_M3U8 and
' From_PLM read such files back, rebuilding full paths from the drive the playlist file sits on.
' The four save commands are turned on by each path that adds to ListView2 and turned off when it
' is emptied by deletion or ToolStripButton3.
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ComponentModel.TypeDescriptor
Imports JCS.Components.NeroBar
Imports System.IO
Imports System.Text
Public Class frmMain
    ''' <summary>
    ''' Written by BckGW1_DoWork on the worker thread and read by BckGW1_RunWorkerCompleted once the
    ''' worker ends; Nothing marks a failed search.
    ''' </summary>
    Dim searchResults As Collections.ObjectModel.ReadOnlyCollection(Of String)
    ''' <summary>
    ''' Appends one ListView2 row per path line of an M3U8 file, without clearing rows already
    ''' there, so callers that want a replace must clear first.
    ''' </summary>
    Private Sub From_M3U8(ByVal Archivo As String)
        Using SR As New System.IO.StreamReader(Archivo, System.Text.Encoding.UTF8)
            While SR.Peek <> -1
                Dim Linea_tmp As String = SR.ReadLine().Trim()
                ' Blank lines and every line starting with "#" are skipped, which drops both the
                ' #EXTM3U header and the #EXTINF lines that OFW writes.
                If Not (Linea_tmp.Length = 0) And Not Linea_tmp.StartsWith("#") Then
                    Dim item As ListViewItem
                    ' Paths are stored without a drive, so the drive of the playlist file is put
                    ' in front: for "E:\list.m3u8" and the line "/MUSIC/a.mp3", Left gives "E:"
                    ' and SeparadorEx turns "E:/MUSIC/a.mp3" into "E:\MUSIC\a.mp3".
                    item = Me.ListView2.Items.Add(SeparadorEx(Strings.Left(Archivo, 2) + Linea_tmp), 0)
                    ' Column 1 gets the file name without its four-character extension, here "a".
                    item.SubItems.AddRange(New String() {Nombre_Archivo(item.Text)})
                    ListView2.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
                End If
            End While
        End Using
        If ListView2.Items.Count > 0 Then
            tsplmg.Enabled = True
            tsm3u8g.Enabled = True
            tsbplm.Enabled = True
            tsbm3u8.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Reads a whole PLM file and adds one ListView2 row for each quoted value that begins with
    ''' "ms0", again appending to the rows already present.
    ''' </summary>
    Private Sub From_PLM(ByVal Archivo As String)
        Using SR As New System.IO.StreamReader(Archivo, System.Text.Encoding.UTF8)
            Dim datos As String
            datos = SR.ReadToEnd()
            ' Splitting on the quote character puts each quoted value in its own piece: for {
            ' nombre = "a", ubicacion = "ms0:/MUSIC/a.mp3" }, one piece is exactly
            ' ms0:/MUSIC/a.mp3.
            Dim extraer() As String = Split(datos, """")
            Dim prefijo As String
            Dim arch As String
            Dim item As ListViewItem
            For i As Integer = 0 To UBound(extraer)
                ' Left takes three characters before Trim, so the test is case-insensitive but a
                ' value with leading spaces does not match.
                prefijo = Microsoft.VisualBasic.UCase(Microsoft.VisualBasic.Strings.Left(extraer(i), 3)).Trim
                If prefijo = "MS0" Then
                    Dim partes() As String
                    ' The pieces have no quotes left in them, so partes(0) is the whole piece.
                    partes = Microsoft.VisualBasic.Strings.Split(extraer(i), """")
                    ' Quitar_disco with True drops the four characters "ms0:", and the playlist
                    ' file's drive takes their place: "E:" + "/MUSIC/a.mp3".
                    arch = Microsoft.VisualBasic.Strings.Left(Archivo, 2) + Quitar_disco(partes(0), True)
                    item = Me.ListView2.Items.Add(SeparadorEx(arch.Trim()), 0)
                    item.SubItems.AddRange(New String() {Nombre_Archivo(item.Text)})
                    ListView2.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
                End If
            Next
        End Using
        If ListView2.Items.Count > 0 Then
            tsplmg.Enabled = True
            tsm3u8g.Enabled = True
            tsbplm.Enabled = True
            tsbm3u8.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Paints rows alternately by index and sets FullRowSelect on the list it is given.
    ''' </summary>
    Sub colorearListView(ByRef list As ListView)
        For i As Integer = 0 To list.Items.Count - 1 Step 1
            ' Int(i / 2) * 2 equals i only for even i: for i = 3, Int(1.5) * 2 = 2, so row 3 gets
            ' LightBlue and rows 0, 2, 4 get DodgerBlue.
            If i = Int(i / 2) * 2 Then
                list.Items(i).BackColor = Color.DodgerBlue
            Else
                list.Items(i).BackColor = Color.LightBlue
            End If
        Next

        list.FullRowSelect = True
    End Sub
    ''' <summary>
    ''' Tests one drive letter by index and, when its root has both a MUSIC and a PSP folder, adds
    ''' its root path to the given combo box and returns True.
    ''' </summary>
    Private Function Get_PSP(ByVal letra As Byte, ByVal contenedor As ToolStripComboBox) As Boolean
        ' Index 0 is Nothing so that 1 maps to "A"; "Ñ" sits at 15, so 14 is "N", 16 is "O" and 27
        ' is "Z".
        Dim alphb() As String = {Nothing, "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "Ñ", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}
        If My.Computer.FileSystem.DirectoryExists(alphb(letra) + ":\MUSIC") And My.Computer.FileSystem.DirectoryExists(alphb(letra) + ":\PSP") Then
            contenedor.Items.Add(alphb(letra) + ":\")
            ' Item 0 is the first drive found in the current scan, because Get_now clears the list
            ' before calling this.
            contenedor.SelectedItem = contenedor.Items(0)
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Rebuilds tscbo1 from scratch by testing indexes 1 to 27 through Get_PSP, moving pb1 one step
    ''' per letter.
    ''' </summary>
    Private Sub Get_now()
        tscbo1.Items.Clear()
        ' Maximum equals the last loop value, so the bar is full when the scan ends.
        pb1.Maximum = 27
        pb1.Visible = True
        For i1 As Byte = 1 To 27 Step 1
            pb1.Value = i1
            Get_PSP(i1, tscbo1)
        Next
        ' The Find and List commands are enabled only after at least one drive passes Get_PSP, and
        ' a scan that finds none turns them off again.
        If tscbo1.Items.Count < 1 Then
            MsgBox("Al Parecer No Hay Nungún PSP Conectado, Conecta Uno", MsgBoxStyle.Critical)
            tsbfind.Enabled = False
            tsget.Enabled = False
        Else
            tsbfind.Enabled = True
            tsget.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Writes ListView2 as an M3U8 file chosen in a save dialog, in row order, in the layout
    ''' From_M3U8 reads back.
    ''' </summary>
    Private Sub OFW()
        Dim file As String
        Dim save As New SaveFileDialog()
        Dim item As ListViewItem
        Dim i As Integer
        ' The header and its blank line are ignored by From_M3U8, which skips empty and "#" lines.
        Dim Lista_M3u8 As String = "#EXTM3U" & vbCrLf & vbCrLf
        For i = 0 To Me.ListView2.Items.Count - 1 Step 1
            item = Me.ListView2.Items(i)
            ' Each row gives two lines; for "E:\MUSIC\a.mp3" they are "#EXTINF:0,a" and
            ' "\MUSIC\a.mp3", since Quitar_disco drops the two-character drive. The title comes
            ' from the path, not from the description column.
            Lista_M3u8 = Lista_M3u8 + "#EXTINF:0," + Nombre_Archivo(item.SubItems(0).Text) + vbCrLf + Quitar_disco(item.SubItems(0).Text) + vbCrLf
        Next

        With save
            .Filter = "Lista De Reproduccion m3u8 (*.m3u8)|*.m3u8"
            ' The dialog opens at the selected drive root, for example "E:\".
            .InitialDirectory = Me.tscbo1.Text
            .FileName = ""

            .ShowDialog()
            file = .FileName
            ' FileName was set to "" above, so an empty name after ShowDialog means the dialog was
            ' cancelled and nothing is written.
            If String.IsNullOrEmpty(file) Then
                Return
            End If
            Try
                My.Computer.FileSystem.WriteAllText(file, Lista_M3u8, False, System.Text.Encoding.UTF8)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "ZENTEVEL 2011")
            End Try
        End With
        save.Dispose()
    End Sub
    ''' <summary>
    ''' Writes ListView2 as a PLM file: a function playlistR that returns a table plnow of entries,
    ''' each with a lower-cased description as nombre and a device path as ubicacion.
    ''' </summary>
    Private Sub CFW()
        Dim file As String
        Dim save As New SaveFileDialog()
        Dim item As ListViewItem
        Dim i As Integer
        ' The first line is a "--" comment carrying the current time from Now; the braces opened
        ' here are closed after the loop.
        Dim Lista_PLM As String = "--Generado Con  Play List M 2.1 El " & Now & vbCrLf + "function playlistR()" + vbCrLf + "plnow =" + vbCrLf + "{"

        For i = 0 To Me.ListView2.Items.Count - 1 Step 1
            item = Me.ListView2.Items(i)
            ' The test is case-sensitive. For a row "ms0:/MUSIC/a.mp3", Quitar_disco drops "ms"
            ' and "ms" is put back, giving "ms0:/MUSIC/a.mp3"; for "E:\MUSIC\a.mp3", Separador
            ' gives "E:/MUSIC/a.mp3", Quitar_disco drops "E:", and the else branch adds "ms0:".
            If item.Text.StartsWith("ms0") Then
                ' Only the last row is written without a trailing comma, so the entries form a
                ' comma-separated list inside the braces.
                If i = Me.ListView2.Items.Count - 1 Then
                    Lista_PLM = Lista_PLM + vbCrLf + "{ nombre = " + Chr(34) + Microsoft.VisualBasic.LCase(item.SubItems(1).Text) + Chr(34) + ", ubicacion = " + Chr(34) + "ms" + Quitar_disco(Separador(item.SubItems(0).Text)) + Chr(34) + " }"
                Else
                    Lista_PLM = Lista_PLM + vbCrLf + "{ nombre = " + Chr(34) + Microsoft.VisualBasic.LCase(item.SubItems(1).Text) + Chr(34) + ", ubicacion = " + Chr(34) + "ms" + Quitar_disco(Separador(item.SubItems(0).Text)) + Chr(34) + " },"
                End If
            Else
                If i = Me.ListView2.Items.Count - 1 Then
                    Lista_PLM = Lista_PLM + vbCrLf + "{ nombre = " + Chr(34) + Microsoft.VisualBasic.LCase(item.SubItems(1).Text) + Chr(34) + ", ubicacion = " + Chr(34) + "ms0:" + Quitar_disco(Separador(item.SubItems(0).Text)) + Chr(34) + " }"
                Else
                    Lista_PLM = Lista_PLM + vbCrLf + "{ nombre = " + Chr(34) + Microsoft.VisualBasic.LCase(item.SubItems(1).Text) + Chr(34) + ", ubicacion = " + Chr(34) + "ms0:" + Quitar_disco(Separador(item.SubItems(0).Text)) + Chr(34) + " },"
                End If

            End If
        Next
        ' With no rows the table is just an empty pair of braces.
        Lista_PLM = Lista_PLM + vbCrLf + "}" + vbCrLf + "return plnow" + vbCrLf + "end"

        With save

            .Filter = "Lista De Reproduccion M (*.plm)|*.plm"
            .FileName = ""
            .InitialDirectory = Me.tscbo1.Text

            .ShowDialog()
            file = .FileName
            If String.IsNullOrEmpty(file) Then
                Return
            End If
            Try
                ' Written as UTF-8 without a byte order mark, as From_PLM reads it, so accented
                ' letters and ñ in names and paths are kept.
                My.Computer.FileSystem.WriteAllText(file, Lista_PLM, False, New System.Text.UTF8Encoding(False))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "ZENTEVEL 2011")
            End Try
        End With
        save.Dispose()


    End Sub
    ''' <summary>
    ''' Returns the last "/"-separated segment minus its last four characters, so "ms0:/MUSIC/a.mp3"
    ''' gives "a"; it expects that segment to end in a four-character extension.
    ''' </summary>
    Private Function Nombre_ArchivoMS(ByVal texto As String) As String

        Dim texs() As String = Split(texto, "/")
        Return Strings.Left(texs(UBound(texs)), Len(texs(UBound(texs))) - 4)
    End Function
    ''' <summary>
    ''' Same as Nombre_ArchivoMS but splits on "\": "E:\MUSIC\a.mp3" gives "a.mp3", then "a". Text
    ''' without a "\" is treated as a whole file name.
    ''' </summary>
    Private Function Nombre_Archivo(ByVal texto As String) As String

        Dim texs() As String = Split(texto, "\")
        Return Strings.Left(texs(UBound(texs)), Len(texs(UBound(texs))) - 4)
    End Function
    ''' <summary>
    ''' Turns Windows separators into the "/" used in PLM paths; SeparadorEx does the reverse for
    ''' paths read back.
    ''' </summary>
    Private Function Separador(ByVal TextoS As String) As String
        Return TextoS.Replace("\"c, "/"c)


    End Function

    Private Function SeparadorEx(ByVal Texto As String) As String
        Return Texto.Replace("/"c, "\"c)
    End Function
    ''' <summary>
    ''' Drops the leading drive: two characters for "E:", or four for "ms0:" when IsMS is True. The
    ''' text must be at least that long.
    ''' </summary>
    Private Function Quitar_disco(ByVal texto As String, Optional ByVal IsMS As Boolean = False) As String
        If IsMS = False Then
            Return Strings.Right(texto, Len(texto) - 2)
        Else
            Return Strings.Right(texto, Len(texto) - 4)
        End If
    End Function


    ''' <summary>
    ''' Flips ListView2 between ascending and descending on any column click; ListView sorting
    ''' compares item text, which is the full path, whatever column was clicked.
    ''' </summary>
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        If sender Is ListView2 Then
            If ListView2.Sorting = Windows.Forms.SortOrder.Ascending Then
                Me.ListView2.Sorting = Windows.Forms.SortOrder.Descending
            Else
                Me.ListView2.Sorting = Windows.Forms.SortOrder.Ascending
            End If
        ElseIf sender Is ListView1 Then
            If ListView1.Sorting = Windows.Forms.SortOrder.Ascending Then
                Me.ListView1.Sorting = Windows.Forms.SortOrder.Descending
            Else
                Me.ListView1.Sorting = Windows.Forms.SortOrder.Ascending
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a copy drag from either list carrying every selected row as a ListViewItem array.
    ''' </summary>
    Private Sub ListView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListView1.ItemDrag, ListView2.ItemDrag
        Dim items() As ListViewItem
        Dim Elemento As ListViewItem
        ' The array is sized from the selection count so each selected row fills exactly one slot
        ' in the loop below.
        ReDim items(sender.SelectedItems.Count - 1)

        Dim i As Integer = 0
        For Each Elemento In sender.SelectedItems
            items(i) = Elemento
            i = i + 1
        Next
        ' The format name is a plain string that ListView_DragEnter and ListView_DragDrop check
        ' for, so all three must use the same text.
        sender.DoDragDrop(New DataObject("System.Windows.Forms.ListViewItem()", items), DragDropEffects.Copy)
    End Sub


    ''' <summary>
    ''' Offers a copy only when the drag carries the row array from ListView_ItemDrag; any other
    ''' data, such as files from the shell, shows no-drop.
    ''' </summary>
    Private Sub ListView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter, ListView2.DragEnter

        If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem()") Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


    ''' <summary>
    ''' Adds the dropped rows to ListView2, keeping only those whose path ends in ".mp3" in any
    ''' case.
    ''' </summary>
    Private Sub ListView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView2.DragDrop
        Dim Extension As String
        Dim Elementos() As ListViewItem = e.Data.GetData("System.Windows.Forms.ListViewItem()")
        Dim i As Integer = 0
        For Each Elemento As ListViewItem In Elementos
            ' Each row is cloned because a ListViewItem that already belongs to one ListView
            ' cannot be added to another.
            Dim itemType As ListViewItem = Elementos(i).Clone()
            ' The last four characters of the path are upper-cased, so "A.Mp3" and "a.MP3" both
            ' match ".MP3".
            Extension = Microsoft.VisualBasic.Strings.Right(itemType.Text, 4).ToUpper
            Select Case Extension
                Case ".MP3"
                    sender.Items.Add(itemType)
                    ' Column 1 is filled after adding, with the name from Nombre_Archivo, so the
                    ' new row has a description like rows added in any other way.
                    itemType.SubItems.AddRange(New String() {Nombre_Archivo(itemType.Text)})
                    ListView2.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.ColumnContent)
                    ListView2.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.ColumnContent)
            End Select
            If ListView2.Items.Count > 0 Then
                tsbm3u8.Enabled = True
                tsbplm.Enabled = True
                tsplmg.Enabled = True
                tsm3u8g.Enabled = True
            End If

            If sender Is ListView1 Then
                ListView2.Items.Remove(ListView2.SelectedItems(0))
            End If

            i = i + 1
        Next
    End Sub


    ''' <summary>
    ''' Both the find button and its toolbar twin rescan all drive letters.
    ''' </summary>
    Private Sub tsfind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsfind.Click, tsbgetpsp.Click
        Get_now()
    End Sub



    ''' <summary>
    ''' Lists every file under ruta, which tsget_Click sets before starting the worker.
    ''' </summary>
    Private Sub BckGW1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BckGW1.DoWork
        Try

            ' Runs on the worker thread and hands its result through searchResults. If GetFiles
            ' fails, searchResults is emptied, so no earlier search is listed as this one.
            Me.searchResults = My.Computer.FileSystem.GetFiles(ruta, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
        Catch ex As Exception
            Me.searchResults = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Play List M")
        End Try
    End Sub

    ''' <summary>
    ''' Fills ListView1 from searchResults after the worker ends, with the full path as each row's
    ''' text, and reports how many were added.
    ''' </summary>
    Private Sub BckGW1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BckGW1.RunWorkerCompleted
        ' ListView1 is cleared first, so a failed or empty search also leaves it empty.
        ListView1.Items.Clear()
        If searchResults Is Nothing OrElse searchResults.Count < 1 Then
            MsgBox("No Hay Archivos", MsgBoxStyle.Information, "ZENTEVEL 2012")
            Return
        End If
        Dim MaxFiles As Integer
        MaxFiles = searchResults.Count
        pb1.Visible = True
        ' The bar runs from 0 to the file count and steps once per file, then returns to 0 when
        ' the list is done.
        pb1.Maximum = MaxFiles
        pb1.Value = 0
        Dim file As String
        Dim IndexF As Integer
        Try
            For Each file In searchResults
                IndexF += 1
                pb1.Value = IndexF
                ListView1.Items.Add(file, 0)

                ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

            Next
            pb1.Value = 0
            ' Shows added and total counts, for example "Agregado 120 De 120"; both equal the
            ' number of paths in searchResults.
            tslbl2.Text = "Agregado " + IndexF.ToString + " De " + MaxFiles.ToString


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ZENTEVEL Corp 2011")
        End Try
    End Sub
    ''' <summary>
    ''' The folder searched by BckGW1_DoWork; it is written on the UI thread before RunWorkerAsync
    ''' and read on the worker thread after.
    ''' </summary>
    Public ruta As String
    Private Sub tsget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsget.Click, tsbfind.Click
        ' A search still running lists its files when it ends; RunWorkerAsync would throw.
        If BckGW1.IsBusy Then Exit Sub
        ' The selected item is a drive root such as "E:\", so the search folder becomes
        ' "E:\MUSIC". A drive must be selected; Get_now selects the first drive found whenever it
        ' enables these buttons.
        ruta = tscbo1.SelectedItem.ToString + "MUSIC"
        ' The folder is checked again because the device may have been removed since the scan.
        If My.Computer.FileSystem.DirectoryExists(ruta) Then
            BckGW1.RunWorkerAsync()
        Else
            MsgBox("Se Ha Perdido La Conexion Con La PSP" + vbCrLf + "Vuelve A Conectarlo", MsgBoxStyle.Critical, "ZENTEVEL 2011")

        End If


    End Sub
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListView2.GridLines = True
        ListView1.GridLines = True
    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item both save as M3U8.
    ''' </summary>
    Private Sub tsbm3u8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbm3u8.Click, tsm3u8g.Click
        OFW()
    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item both save as PLM.
    ''' </summary>
    Private Sub tsbplm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbplm.Click, tsplmg.Click
        CFW()
    End Sub

    ''' <summary>
    ''' A right click on a playlist row puts its file name on tsmiarchivo and opens cms1 at the
    ''' pointer; a click on empty space ends in the empty Catch and shows no menu.
    ''' </summary>
    Private Sub ListView2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Try
                With Me.ListView2
                    Dim loc As ListViewHitTestInfo = .HitTest(e.X, e.Y)
                    Dim item As ListViewItem = loc.Item
                    Dim Name_File As String = item.Text
                    If Not item Is Nothing Then
                        tsmiarchivo.Text = Nombre_Archivo(item.Text)
                        cms1.Show(Me.ListView2, e.X, e.Y)
                    End If
                End With
            Catch ex As Exception
            End Try

        End If
    End Sub


    ''' <summary>
    ''' Opens the first selected playlist file with the program Windows associates with its
    ''' extension; a failure is only written to the console.
    ''' </summary>
    Private Sub tsmipreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmipreview.Click
        Dim item As ListViewItem
        If Me.ListView2.SelectedItems.Count > 0 Then
            item = Me.ListView2.SelectedItems.Item(0)
        Else
            item = Nothing
        End If
        If Not item Is Nothing Then
            Try
                Process.Start(item.Text)
            Catch ex As Exception
                Console.WriteLine(ex.Message)

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves the focused row up one place by swapping its path and description with the row above;
    ''' other row data stays where it was. Focused row 3 swaps with row 2, and row 2 becomes
    ''' selected and focused.
    ''' </summary>
    Private Sub btnup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnup.Click
        If Me.ListView2.SelectedIndices.Count > 0 Then
            Try
                ' At the top row the index is -1, Items throws, and the Catch just beeps.
                Dim lvName As String = Me.ListView2.Items(Me.ListView2.FocusedItem.Index - 1).Text
                Dim lvDesc As String = Me.ListView2.Items(Me.ListView2.FocusedItem.Index - 1).SubItems(1).Text
                Me.ListView2.Items(Me.ListView2.FocusedItem.Index - 1).Text = Me.ListView2.FocusedItem.Text
                Me.ListView2.Items(Me.ListView2.FocusedItem.Index - 1).SubItems(1).Text = Me.ListView2.FocusedItem.SubItems(1).Text
                Me.ListView2.FocusedItem.Text = lvName
                Me.ListView2.FocusedItem.SubItems(1).Text = lvDesc
                ' Both lines use the old focused index minus one; setting Focused first would move
                ' FocusedItem and make the second line point one row higher.
                Me.ListView2.Items(Me.ListView2.FocusedItem.Index - 1).Selected = True
                Me.ListView2.Items(Me.ListView2.FocusedItem.Index - 1).Focused = True
            Catch ex As Exception
                Beep()
            End Try
        Else
            MsgBox("Debe seleccionar un item de la lista.", MsgBoxStyle.Information, "Play List M 2.1")
        End If

    End Sub

    ''' <summary>
    ''' Mirror of btnup_Click: swaps path and description with the row below, and at the last row
    ''' the out-of-range index is caught and beeps.
    ''' </summary>
    Private Sub btndown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndown.Click
        If Me.ListView2.SelectedIndices.Count > 0 Then
            Try
                Dim lvName As String = Me.ListView2.Items(Me.ListView2.FocusedItem.Index + 1).Text
                Dim lvDesc As String = Me.ListView2.Items(Me.ListView2.FocusedItem.Index + 1).SubItems(1).Text
                Me.ListView2.Items(Me.ListView2.FocusedItem.Index + 1).Text = Me.ListView2.FocusedItem.Text
                Me.ListView2.Items(Me.ListView2.FocusedItem.Index + 1).SubItems(1).Text = Me.ListView2.FocusedItem.SubItems(1).Text
                Me.ListView2.FocusedItem.Text = lvName
                Me.ListView2.FocusedItem.SubItems(1).Text = lvDesc
                Me.ListView2.Items(Me.ListView2.FocusedItem.Index + 1).Selected = True
                Me.ListView2.Items(Me.ListView2.FocusedItem.Index + 1).Focused = True
            Catch ex As Exception
                Beep()
            End Try
        Else
            MsgBox("Debe seleccionar un item de la lista.", MsgBoxStyle.Information, "Play List M 2.1")
        End If

    End Sub

    ''' <summary>
    ''' Empties the playlist and turns off all four save commands, which stay off until a row is
    ''' added again.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ListView2.Items.Clear()
        tsplmg.Enabled = False
        tsm3u8g.Enabled = False
        tsbplm.Enabled = False
        tsbm3u8.Enabled = False

    End Sub

    ''' <summary>
    ''' Lets the user replace a row's description, which CFW writes as nombre in lower case.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMSChange.Click, ListView2.DoubleClick
        Dim item As ListViewItem
        If Me.ListView2.SelectedItems.Count > 0 Then
            item = Me.ListView2.SelectedItems.Item(0)
        Else
            item = Nothing
        End If
        If Not item Is Nothing Then

            Dim tex As String
            ' The box starts with the file name from the path, not the current description.
            tex = InputBox("Inserta La Descripcion", "Play List M", Nombre_Archivo(item.Text))
            ' InputBox returns an empty string when cancelled, so cancel and an empty entry both
            ' leave the description as it was.
            If tex.Length <> 0 Then
                item.SubItems(1).Text = tex
            End If

        End If
    End Sub

    Private Sub tsabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsabout.Click
        splash.ShowDialog()
    End Sub

    Private Sub tsexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes only the first selected row, then turns off the save commands if the playlist is now
    ''' empty.
    ''' </summary>
    Private Sub tsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDelete.Click, CMTSdelete.Click
        If ListView2.Items.Count >= 1 And ListView2.SelectedItems.Count <> 0 Then
            ListView2.Items.Remove(ListView2.SelectedItems.Item(0))
        Else
            MsgBox("No Hay Seleccionado Nada", MsgBoxStyle.Critical, "ZENTEVEL 2011")
        End If

        If ListView2.Items.Count < 1 Then
            tsbm3u8.Enabled = False
            tsbplm.Enabled = False
            tsm3u8g.Enabled = False
            tsplmg.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A right click on a found file opens a menu by extension: CMS2 with the file name for MP3,
    ''' CMS3 with ts3convertir enabled for M4A, WAV, AAC and OGG, and CMS3 with it disabled for
    ''' anything else.
    ''' </summary>
    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Try
                With Me.ListView1
                    Dim loc As ListViewHitTestInfo = .HitTest(e.X, e.Y)
                    Dim item As ListViewItem = loc.Item
                    Dim Name_File As String = item.Text
                    ' The extension is the last four characters in upper case, so it only matches
                    ' three-letter extensions with their dot.
                    Dim Extension As String = Microsoft.VisualBasic.Strings.Right(Name_File, 4).ToUpper
                    If Not item Is Nothing Then
                        If Extension = ".MP3" Then
                            CMSArchivo2.Text = Nombre_Archivo(item.Text)
                            CMS2.Show(Me.ListView1, e.X, e.Y)
                        ElseIf Extension = ".M4A" Or Extension = ".WAV" Or Extension = ".AAC" Or Extension = ".OGG" Then
                            ts3convertir.Enabled = True
                            CMS3.Show(Me.ListView1, e.X, e.Y)
                        Else
                            ts3convertir.Enabled = False
                            CMS3.Show(Me.ListView1, e.X, e.Y)
                        End If
                    End If
                End With
            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Adds the first selected found file to the playlist when it is an MP3, or offers to queue it
    ''' for conversion when it has one of the listed audio extensions; any other file is ignored.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click, ListView1.DoubleClick, TScMAdd.Click
        Dim item As ListViewItem
        If Me.ListView1.SelectedItems.Count > 0 Then
            item = Me.ListView1.SelectedItems.Item(0)
        Else
            item = Nothing
        End If
        If Not item Is Nothing Then

            Dim Ext As String
            Ext = Microsoft.VisualBasic.Strings.Right(item.Text, 4)
            If UCase(Ext) = UCase(".mp3") Then
                Dim nuevo As System.Windows.Forms.ListViewItem
                ' A clone is added because the original row stays in ListView1 and a ListViewItem
                ' can belong to only one ListView.
                nuevo = item.Clone()
                ListView2.Items.Add(nuevo)
                nuevo.SubItems.AddRange(New String() {Nombre_Archivo(nuevo.Text)})
                ListView2.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
                tsm3u8g.Enabled = True
                tsplmg.Enabled = True
                tsbm3u8.Enabled = True
                tsbplm.Enabled = True
            ElseIf UCase(Ext) = UCase(".m4a") Or UCase(Ext) = UCase(".wma") Or UCase(Ext) = UCase(".aac") Or UCase(Ext) = UCase(".mp4") Or UCase(Ext) = UCase(".wav") Then
                Dim resp As MsgBoxResult = MsgBox("Este No Es Un Archivo Mp3, Quieres Convertirlo", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Play List M 2.1")
                If resp = MsgBoxResult.Yes Then
                    ' Queues the full path in pendientes, sets faltan and shows the queue length,
                    ' for example "Canciones Pendientes: 3".
                    pendientes.Add(item.Text)
                    faltan = True
                    tslbl2.Text = "Canciones Pendientes: " + pendientes.Count.ToString
                Else
                    Exit Sub
                End If

            Else
                Return
            End If

        Else
            Beep()
            MsgBox("No Hay Seleccionado Nada", MsgBoxStyle.Critical, "ZENTEVEL 2011")

        End If
    End Sub

    Private Sub RenombrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Exclamation)
    End Sub

    ''' <summary>
    ''' The Delete key does what tsbDelete_Click does, removing the first selected row, but with no
    ''' message when nothing is selected.
    ''' </summary>
    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        If e.KeyCode = Keys.Delete Then
            If ListView2.Items.Count >= 1 And ListView2.SelectedItems.Count <> 0 Then
                ListView2.Items.Remove(ListView2.SelectedItems.Item(0))

            End If
            If ListView2.Items.Count < 1 Then
                tsbm3u8.Enabled = False
                tsbplm.Enabled = False
                tsm3u8g.Enabled = False
                tsplmg.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queues the first selected found file for conversion and shows its path; unlike
    ''' ToolStripButton1_Click, it leaves faltan as it is. ConvertirToolStripMenuItem_Click does the
    ''' same.
    ''' </summary>
    Private Sub ConvertirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts3convertir.Click
        pendientes.Add(ListView1.SelectedItems.Item(0).Text)
        tslbl2.Text = "Agregado a la lista de conversion: " + ListView1.SelectedItems.Item(0).Text
    End Sub

    Private Sub ConvertirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertirToolStripMenuItem.Click
        pendientes.Add(ListView1.SelectedItems.Item(0).Text)
        tslbl2.Text = "Agregado a la lista de conversion: " + ListView1.SelectedItems.Item(0).Text
    End Sub

    ''' <summary>
    ''' Passes the selected drive root to disco, or "nada" when none is selected, then hides and
    ''' minimizes this form while aEncoder is shown modally.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If Me.tscbo1.Text.Length <> 0 Then
            disco = tscbo1.Text
        Else
            disco = "nada"
        End If
        Me.Visible = False
        Me.WindowState = FormWindowState.Minimized
        aEncoder.ShowDialog()
    End Sub

    ''' <summary>
    ''' Deletes the first selected found file from the disk after a Yes; any other answer leaves the
    ''' file.
    ''' </summary>
    Private Sub EliminarDelPSPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarDelPSPToolStripMenuItem.Click, EliminarToolStripMenuItem.Click
        If ListView1.SelectedItems.Count = 0 Then
            Return
        End If
        Dim res As MsgBoxResult
        res = MsgBox("Se va ha eliminar permanentemente el archivo del psp. ¿Quieres continuar?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "Eliminar Archivo")
        If res = MsgBoxResult.Yes Then
            Try
                ' The row is removed only after DeleteFile returns; if it throws, control goes to
                ' the Catch and the row stays in ListView1.
                My.Computer.FileSystem.DeleteFile(ListView1.SelectedItems.Item(0).Text)
                ListView1.Items.Remove(ListView1.SelectedItems.Item(0))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "ZENTEVEL")
            End Try
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens the first selected found file with its associated program, as tsmipreview_Click does
    ''' for the playlist.
    ''' </summary>
    Private Sub EscucharToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscucharToolStripMenuItem.Click
        Dim item As ListViewItem
        If Me.ListView1.SelectedItems.Count > 0 Then
            item = Me.ListView1.SelectedItems.Item(0)
        Else
            item = Nothing
        End If
        If Not item Is Nothing Then
            Try
                Process.Start(item.Text)
            Catch ex As Exception
                Console.WriteLine(ex.Message)

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads an M3U8 file into ListView2, starting the dialog at the selected drive when there is
    ''' one; a cancelled dialog returns with an empty name and nothing changes.
    ''' </summary>
    Private Sub tsm3u8a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsm3u8a.Click
        Dim op As New OpenFileDialog()
        Dim file As String

        If Me.tscbo1.Text.Length <> 0 Then
            op.InitialDirectory = Me.tscbo1.Text
        End If

        op.Filter = "Lista De Reproduccion M3u8 OFW|*.m3u8"
        op.ShowDialog()
        file = op.FileName
        If String.IsNullOrEmpty(file) Then
            Return
        End If
        Dim ab As MsgBoxResult
        ' Only with more than one row does the user choose between appending and replacing; with
        ' one row or none, the file's rows are appended without asking.
        If ListView2.Items.Count > 1 Then

            Select Case MsgBox("Quieres Añadir Los Archivos A La Lista Actual, Si Dices Que Si Se añadiran a la lista Que Se Encuentra Abierta Ahora, Si Dices Que No, Todos Los Archivos Se Quitaran De La Lista (La Primera Abierta) No Se Guardara Nada" + vbCrLf + "Quieres Añadirlos A La Lista Actual?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                Case MsgBoxResult.No
                    ab = MsgBox("Quieres Guardar La Lista Que Ya Estaba Abierta?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    If ab = MsgBoxResult.Yes Then
                        OFW()
                    End If
                    ' On replace, the old list may be saved through OFW first, then it is cleared
                    ' so From_M3U8, which only appends, builds the new list alone.
                    ListView2.Items.Clear()
                    From_M3U8(file)
                Case MsgBoxResult.Yes
                    From_M3U8(file)
            End Select
        Else
            From_M3U8(file)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as tsm3u8a_Click for PLM files, using CFW to save the old list and From_PLM to
    ''' read the new one.
    ''' </summary>
    Private Sub tsplma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsplma.Click
        'Abri Plm
        Dim op As New OpenFileDialog()
        Dim file As String

        If Me.tscbo1.Text.Length <> 0 Then
            op.InitialDirectory = Me.tscbo1.Text
        End If
        op.Filter = "Lista De Reproduccion M|*.plm"
        op.ShowDialog()
        file = op.FileName
        If String.IsNullOrEmpty(file) Then
            Return
        End If
        Dim ab As MsgBoxResult
        ' As for M3U8, more than one row triggers the append-or-replace choice; one row or none is
        ' appended to directly.
        If ListView2.Items.Count > 1 Then

            Select Case MsgBox("Quieres Añadir Los Archivos A La Lista Actual, Si Dices Que Si Se añadiran a la lista Que Se Encuentra Abierta Ahora, Si Dices Que No, Todos Los Archivos Se Quitaran De La Lista (La Primera Abierta) No Se Guardara Nada" + vbCrLf + "Quieres Añadirlos A La Lista Actual?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                Case MsgBoxResult.No
                    ab = MsgBox("Quieres Guardar La Lista Que Ya Estaba Abierta?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo)
                    If ab = MsgBoxResult.Yes Then
                        CFW()
                    End If
                    ListView2.Items.Clear()
                    From_PLM(file)
                Case MsgBoxResult.Yes
                    From_PLM(file)
            End Select
        Else
            From_PLM(file)
        End If
    End Sub
End Class
