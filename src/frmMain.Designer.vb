<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsfind = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsget = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsexit = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsabout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsopen = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsplma = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm3u8a = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsguardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsplmg = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsm3u8g = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tslbl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pb1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.tslbl2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BckGW1 = New System.ComponentModel.BackgroundWorker()
        Me.cms1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiarchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMSChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMTSdelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmipreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.btndown = New System.Windows.Forms.Button()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnup = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbgetpsp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscbo1 = New System.Windows.Forms.ToolStripComboBox()
        Me.tsbfind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbm3u8 = New System.Windows.Forms.ToolStripButton()
        Me.tsbplm = New System.Windows.Forms.ToolStripButton()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.CMS2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMSArchivo2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TScMAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarDelPSPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscucharToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConvertirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ts3convertir = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.cms1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.CMS2.SuspendLayout()
        Me.CMS3.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.ListaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsfind, Me.tsget, Me.ToolStripSeparator3, Me.tsexit, Me.tsabout})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'tsfind
        '
        Me.tsfind.Name = "tsfind"
        Me.tsfind.Size = New System.Drawing.Size(135, 22)
        Me.tsfind.Text = "Buscar PSP"
        '
        'tsget
        '
        Me.tsget.Enabled = False
        Me.tsget.Name = "tsget"
        Me.tsget.Size = New System.Drawing.Size(135, 22)
        Me.tsget.Text = "Listar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(132, 6)
        '
        'tsexit
        '
        Me.tsexit.Name = "tsexit"
        Me.tsexit.Size = New System.Drawing.Size(135, 22)
        Me.tsexit.Text = "Salir"
        '
        'tsabout
        '
        Me.tsabout.Name = "tsabout"
        Me.tsabout.Size = New System.Drawing.Size(135, 22)
        Me.tsabout.Text = "Acerca De..."
        '
        'ListaToolStripMenuItem
        '
        Me.ListaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsopen, Me.tsguardar})
        Me.ListaToolStripMenuItem.Name = "ListaToolStripMenuItem"
        Me.ListaToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ListaToolStripMenuItem.Text = "Lista"
        '
        'tsopen
        '
        Me.tsopen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsplma, Me.tsm3u8a})
        Me.tsopen.Name = "tsopen"
        Me.tsopen.Size = New System.Drawing.Size(152, 22)
        Me.tsopen.Text = "Abrir"
        '
        'tsplma
        '
        Me.tsplma.Name = "tsplma"
        Me.tsplma.Size = New System.Drawing.Size(152, 22)
        Me.tsplma.Text = "PLM"
        '
        'tsm3u8a
        '
        Me.tsm3u8a.Name = "tsm3u8a"
        Me.tsm3u8a.Size = New System.Drawing.Size(152, 22)
        Me.tsm3u8a.Text = "M3U8"
        '
        'tsguardar
        '
        Me.tsguardar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsplmg, Me.tsm3u8g})
        Me.tsguardar.Name = "tsguardar"
        Me.tsguardar.Size = New System.Drawing.Size(152, 22)
        Me.tsguardar.Text = "Guardar"
        '
        'tsplmg
        '
        Me.tsplmg.Enabled = False
        Me.tsplmg.Name = "tsplmg"
        Me.tsplmg.Size = New System.Drawing.Size(101, 22)
        Me.tsplmg.Text = "PLM"
        '
        'tsm3u8g
        '
        Me.tsm3u8g.Enabled = False
        Me.tsm3u8g.Name = "tsm3u8g"
        Me.tsm3u8g.Size = New System.Drawing.Size(101, 22)
        Me.tsm3u8g.Text = "M3U8"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslbl1, Me.pb1, Me.tslbl2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(792, 26)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tslbl1
        '
        Me.tslbl1.Name = "tslbl1"
        Me.tslbl1.Size = New System.Drawing.Size(76, 21)
        Me.tslbl1.Text = "Play List M 2.1"
        '
        'pb1
        '
        Me.pb1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.pb1.Name = "pb1"
        Me.pb1.Padding = New System.Windows.Forms.Padding(2, 2, 2, 3)
        Me.pb1.Size = New System.Drawing.Size(100, 20)
        Me.pb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tslbl2
        '
        Me.tslbl2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.tslbl2.Name = "tslbl2"
        Me.tslbl2.Size = New System.Drawing.Size(74, 21)
        Me.tslbl2.Text = "Esperando...."
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Mus.png")
        '
        'BckGW1
        '
        '
        'cms1
        '
        Me.cms1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiarchivo})
        Me.cms1.Name = "cms1"
        Me.cms1.Size = New System.Drawing.Size(111, 26)
        '
        'tsmiarchivo
        '
        Me.tsmiarchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMSChange, Me.CMTSdelete, Me.ToolStripSeparator5, Me.tsmipreview})
        Me.tsmiarchivo.Name = "tsmiarchivo"
        Me.tsmiarchivo.Size = New System.Drawing.Size(110, 22)
        Me.tsmiarchivo.Text = "Archivo"
        '
        'CMSChange
        '
        Me.CMSChange.Name = "CMSChange"
        Me.CMSChange.Size = New System.Drawing.Size(170, 22)
        Me.CMSChange.Text = "Cambiar Descripcion"
        '
        'CMTSdelete
        '
        Me.CMTSdelete.Name = "CMTSdelete"
        Me.CMTSdelete.Size = New System.Drawing.Size(170, 22)
        Me.CMTSdelete.Text = "Quitar De La Lista"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(167, 6)
        '
        'tsmipreview
        '
        Me.tsmipreview.Name = "tsmipreview"
        Me.tsmipreview.Size = New System.Drawing.Size(170, 22)
        Me.tsmipreview.Text = "Escuchar"
        '
        'btndown
        '
        Me.btndown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btndown.Location = New System.Drawing.Point(739, 348)
        Me.btndown.Name = "btndown"
        Me.btndown.Size = New System.Drawing.Size(47, 35)
        Me.btndown.TabIndex = 1
        Me.btndown.Text = "Mover Abajo"
        Me.btndown.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.tsbDelete, Me.ToolStripButton3, Me.ToolStripSeparator4, Me.ToolStripButton4, Me.ToolStripButton5})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(193, 25)
        Me.ToolStrip2.TabIndex = 2
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.add
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Agregar Seleccion"
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = My.Resources.Resources.delete
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(23, 22)
        Me.tsbDelete.Text = "Eliminar Seleccion"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.file
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "Limpiar Lista"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(56, 22)
        Me.ToolStripButton4.Text = "Convertir"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Enabled = False
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(50, 22)
        Me.ToolStripButton5.Text = "Share It"
        '
        'ListView2
        '
        Me.ListView2.AllowDrop = True
        Me.ListView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.Location = New System.Drawing.Point(12, 220)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(721, 166)
        Me.ListView2.SmallImageList = Me.ImageList1
        Me.ListView2.TabIndex = 4
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Archivo"
        Me.ColumnHeader2.Width = 196
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Descripcion"
        Me.ColumnHeader3.Width = 192
        '
        'ListView1
        '
        Me.ListView1.AllowDrop = True
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(12, 3)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(768, 211)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Archivos"
        '
        'btnup
        '
        Me.btnup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnup.Location = New System.Drawing.Point(739, 307)
        Me.btnup.Name = "btnup"
        Me.btnup.Size = New System.Drawing.Size(47, 35)
        Me.btnup.TabIndex = 0
        Me.btnup.Text = "Mover Arriba"
        Me.btnup.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbgetpsp, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.tscbo1, Me.tsbfind, Me.ToolStripSeparator2, Me.tsbm3u8, Me.tsbplm})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 49)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(233, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbgetpsp
        '
        Me.tsbgetpsp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbgetpsp.Image = My.Resources.Resources.find
        Me.tsbgetpsp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbgetpsp.Name = "tsbgetpsp"
        Me.tsbgetpsp.Size = New System.Drawing.Size(23, 22)
        Me.tsbgetpsp.Text = "Buscar PSP"
        Me.tsbgetpsp.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(40, 22)
        Me.ToolStripLabel1.Text = "Unidad"
        '
        'tscbo1
        '
        Me.tscbo1.AutoToolTip = True
        Me.tscbo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscbo1.MaxDropDownItems = 3
        Me.tscbo1.Name = "tscbo1"
        Me.tscbo1.Size = New System.Drawing.Size(75, 25)
        '
        'tsbfind
        '
        Me.tsbfind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbfind.Enabled = False
        Me.tsbfind.Image = CType(resources.GetObject("tsbfind.Image"), System.Drawing.Image)
        Me.tsbfind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbfind.Name = "tsbfind"
        Me.tsbfind.Size = New System.Drawing.Size(23, 22)
        Me.tsbfind.Text = "Buscar Archivos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbm3u8
        '
        Me.tsbm3u8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbm3u8.Enabled = False
        Me.tsbm3u8.Image = My.Resources.Resources.fileplm
        Me.tsbm3u8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbm3u8.Name = "tsbm3u8"
        Me.tsbm3u8.Size = New System.Drawing.Size(23, 22)
        Me.tsbm3u8.Text = "Guardar M3u8"
        '
        'tsbplm
        '
        Me.tsbplm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbplm.Enabled = False
        Me.tsbplm.Image = My.Resources.Resources.fileplmu8
        Me.tsbplm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbplm.Name = "tsbplm"
        Me.tsbplm.Size = New System.Drawing.Size(23, 22)
        Me.tsbplm.Text = "Guardar PLM"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 395)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Splitter1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btndown)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ListView2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ListView1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.btnup)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(792, 395)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(792, 495)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip2)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'CMS2
        '
        Me.CMS2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMSArchivo2})
        Me.CMS2.Name = "CMS2"
        Me.CMS2.Size = New System.Drawing.Size(111, 26)
        '
        'CMSArchivo2
        '
        Me.CMSArchivo2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TScMAdd, Me.ToolStripSeparator6, Me.EliminarDelPSPToolStripMenuItem, Me.EscucharToolStripMenuItem, Me.ToolStripSeparator7, Me.ConvertirToolStripMenuItem})
        Me.CMSArchivo2.Name = "CMSArchivo2"
        Me.CMSArchivo2.Size = New System.Drawing.Size(110, 22)
        Me.CMSArchivo2.Text = "Archivo"
        '
        'TScMAdd
        '
        Me.TScMAdd.Name = "TScMAdd"
        Me.TScMAdd.Size = New System.Drawing.Size(149, 22)
        Me.TScMAdd.Text = "Agregar A Lista"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(146, 6)
        '
        'EliminarDelPSPToolStripMenuItem
        '
        Me.EliminarDelPSPToolStripMenuItem.Name = "EliminarDelPSPToolStripMenuItem"
        Me.EliminarDelPSPToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.EliminarDelPSPToolStripMenuItem.Text = "Eliminar Del PSP"
        '
        'EscucharToolStripMenuItem
        '
        Me.EscucharToolStripMenuItem.Name = "EscucharToolStripMenuItem"
        Me.EscucharToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.EscucharToolStripMenuItem.Text = "Escuchar"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(146, 6)
        '
        'ConvertirToolStripMenuItem
        '
        Me.ConvertirToolStripMenuItem.Name = "ConvertirToolStripMenuItem"
        Me.ConvertirToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ConvertirToolStripMenuItem.Text = "Convertir"
        '
        'CMS3
        '
        Me.CMS3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts3convertir, Me.EliminarToolStripMenuItem})
        Me.CMS3.Name = "CMS3"
        Me.CMS3.Size = New System.Drawing.Size(120, 48)
        '
        'ts3convertir
        '
        Me.ts3convertir.Name = "ts3convertir"
        Me.ts3convertir.Size = New System.Drawing.Size(119, 22)
        Me.ts3convertir.Text = "Convertir"
        '
        'EliminarToolStripMenuItem
        '
        Me.EliminarToolStripMenuItem.Name = "EliminarToolStripMenuItem"
        Me.EliminarToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.EliminarToolStripMenuItem.Text = "Eliminar"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 495)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(521, 529)
        Me.Name = "frmMain"
        Me.Text = " Play List M"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.cms1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.CMS2.ResumeLayout(False)
        Me.CMS3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsfind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsget As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsexit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsabout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsopen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsguardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsplma As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm3u8a As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsplmg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm3u8g As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tslbl1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BckGW1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cms1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiarchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmipreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btndown As System.Windows.Forms.Button
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnup As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbgetpsp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tscbo1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsbfind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbm3u8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbplm As System.Windows.Forms.ToolStripButton
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents tslbl2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pb1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMTSdelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMSChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMSArchivo2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TScMAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarDelPSPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EscucharToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConvertirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ts3convertir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
