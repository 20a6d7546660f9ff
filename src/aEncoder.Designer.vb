<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class aEncoder
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BGW1 As System.ComponentModel.BackgroundWorker

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(aEncoder))
        Me.BGW1 = New System.ComponentModel.BackgroundWorker()
        Me.lblct = New System.Windows.Forms.Label()
        Me.lbltt = New System.Windows.Forms.Label()
        Me.IL1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TsFind = New System.Windows.Forms.ToolStripDropDownButton()
        Me.FixtxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListaPLMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSCAMP3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TSopen = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiarchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmicarpeta = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TSlbl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GBmp3 = New System.Windows.Forms.GroupBox()
        Me.chkBorrar = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lvA = New System.Windows.Forms.ListView()
        Me.CIfile = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CIestado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SFD1 = New System.Windows.Forms.SaveFileDialog()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PB1 = New JCS.Components.NeroBar()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GBmp3.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BGW1
        '
        Me.BGW1.WorkerSupportsCancellation = True
        '
        'lblct
        '
        Me.lblct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblct.AutoSize = True
        Me.lblct.Location = New System.Drawing.Point(4, 397)
        Me.lblct.Name = "lblct"
        Me.lblct.Size = New System.Drawing.Size(58, 13)
        Me.lblct.TabIndex = 4
        Me.lblct.Text = "Esperando"
        '
        'lbltt
        '
        Me.lbltt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltt.AutoSize = True
        Me.lbltt.Location = New System.Drawing.Point(608, 397)
        Me.lbltt.Name = "lbltt"
        Me.lbltt.Size = New System.Drawing.Size(58, 13)
        Me.lbltt.TabIndex = 5
        Me.lbltt.Text = "Esperando"
        '
        'IL1
        '
        Me.IL1.ImageStream = CType(resources.GetObject("IL1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL1.TransparentColor = System.Drawing.Color.Transparent
        Me.IL1.Images.SetKeyName(0, "Mus.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowItemReorder = True
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsFind, Me.TSCAMP3, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.TSopen, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(352, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TsFind
        '
        Me.TsFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsFind.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FixtxtToolStripMenuItem, Me.ListaPLMToolStripMenuItem})
        Me.TsFind.Image = CType(resources.GetObject("TsFind.Image"), System.Drawing.Image)
        Me.TsFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsFind.Name = "TsFind"
        Me.TsFind.Size = New System.Drawing.Size(29, 22)
        Me.TsFind.Text = "Colectar los Archivos En..."
        '
        'FixtxtToolStripMenuItem
        '
        Me.FixtxtToolStripMenuItem.Name = "FixtxtToolStripMenuItem"
        Me.FixtxtToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FixtxtToolStripMenuItem.Text = "Lista MP3 Fix"
        '
        'ListaPLMToolStripMenuItem
        '
        Me.ListaPLMToolStripMenuItem.Name = "ListaPLMToolStripMenuItem"
        Me.ListaPLMToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ListaPLMToolStripMenuItem.Text = "Lista PLM"
        '
        'TSCAMP3
        '
        Me.TSCAMP3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCAMP3.Name = "TSCAMP3"
        Me.TSCAMP3.Size = New System.Drawing.Size(116, 22)
        Me.TSCAMP3.Text = "Convertir Todo A Mp3"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(103, 22)
        Me.ToolStripButton1.Text = "Convertir Seleccion"
        '
        'TSopen
        '
        Me.TSopen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiarchivo, Me.tsmicarpeta})
        Me.TSopen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSopen.Name = "TSopen"
        Me.TSopen.Size = New System.Drawing.Size(55, 22)
        Me.TSopen.Text = "Abrir..."
        '
        'tsmiarchivo
        '
        Me.tsmiarchivo.Enabled = False
        Me.tsmiarchivo.Name = "tsmiarchivo"
        Me.tsmiarchivo.Size = New System.Drawing.Size(113, 22)
        Me.tsmiarchivo.Text = "Archivo"
        '
        'tsmicarpeta
        '
        Me.tsmicarpeta.Name = "tsmicarpeta"
        Me.tsmicarpeta.Size = New System.Drawing.Size(113, 22)
        Me.tsmicarpeta.Text = "Carpeta"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(31, 22)
        Me.ToolStripButton2.Text = "Salir"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSlbl1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(678, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TSlbl1
        '
        Me.TSlbl1.Name = "TSlbl1"
        Me.TSlbl1.Size = New System.Drawing.Size(121, 17)
        Me.TSlbl1.Text = "Parte De Play List M 2.1"
        '
        'GBmp3
        '
        Me.GBmp3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GBmp3.BackColor = System.Drawing.Color.White
        Me.GBmp3.Controls.Add(Me.chkBorrar)
        Me.GBmp3.Controls.Add(Me.CheckBox1)
        Me.GBmp3.Controls.Add(Me.Label6)
        Me.GBmp3.Controls.Add(Me.Button1)
        Me.GBmp3.Controls.Add(Me.TextBox1)
        Me.GBmp3.Controls.Add(Me.Label5)
        Me.GBmp3.Controls.Add(Me.Label4)
        Me.GBmp3.Controls.Add(Me.ComboBox3)
        Me.GBmp3.Controls.Add(Me.ComboBox2)
        Me.GBmp3.Controls.Add(Me.ComboBox1)
        Me.GBmp3.Controls.Add(Me.Label3)
        Me.GBmp3.Controls.Add(Me.Label2)
        Me.GBmp3.Controls.Add(Me.Label1)
        Me.GBmp3.Location = New System.Drawing.Point(9, 251)
        Me.GBmp3.Name = "GBmp3"
        Me.GBmp3.Size = New System.Drawing.Size(658, 137)
        Me.GBmp3.TabIndex = 0
        Me.GBmp3.TabStop = False
        Me.GBmp3.Text = "Configurar MP3 (LAME)"
        '
        'chkBorrar
        '
        Me.chkBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkBorrar.AutoSize = True
        Me.chkBorrar.Location = New System.Drawing.Point(480, 38)
        Me.chkBorrar.Name = "chkBorrar"
        Me.chkBorrar.Size = New System.Drawing.Size(152, 17)
        Me.chkBorrar.TabIndex = 17
        Me.chkBorrar.Text = "Borrar Lista De Pendientes"
        Me.chkBorrar.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(480, 15)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(168, 17)
        Me.CheckBox1.TabIndex = 16
        Me.CheckBox1.Text = "Actualizar Archivos En El PSP"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(163, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Guardar En La Siguiente Carpeta"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(241, 107)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 24)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(9, 109)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(226, 20)
        Me.TextBox1.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(354, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(253, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Las Etiquetas Se Leen Desde El Archivo (Si Tienen)"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(354, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(294, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Los Valores Por Defecto Son Recomendados Para Playlist M"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(114, 70)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox3.TabIndex = 7
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(114, 43)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox2.TabIndex = 6
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(114, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Canales"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Frecuencia Hz"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bitrate"
        '
        'lvA
        '
        Me.lvA.AllowDrop = True
        Me.lvA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvA.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CIfile, Me.CIestado})
        Me.lvA.FullRowSelect = True
        Me.lvA.Location = New System.Drawing.Point(9, 3)
        Me.lvA.Name = "lvA"
        Me.lvA.Size = New System.Drawing.Size(662, 242)
        Me.lvA.SmallImageList = Me.IL1
        Me.lvA.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvA.TabIndex = 9
        Me.lvA.UseCompatibleStateImageBehavior = False
        Me.lvA.View = System.Windows.Forms.View.Details
        '
        'CIfile
        '
        Me.CIfile.Text = "Archivo (Arrastra Tus Canciones)"
        Me.CIfile.Width = 300
        '
        'CIestado
        '
        Me.CIestado.Text = "Estado"
        Me.CIestado.Width = 80
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(68, 423)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(611, 17)
        Me.ProgressBar1.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 424)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Total"
        '
        'PB1
        '
        Me.PB1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PB1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PB1.BackColor = System.Drawing.Color.Transparent
        Me.PB1.ColorChangeMode = JCS.Components.NeroBar.NeroBarColorChangeModes.Segment2Only
        Me.PB1.DrawThresholds = False
        Me.PB1.Location = New System.Drawing.Point(68, 394)
        Me.PB1.Name = "PB1"
        Me.PB1.PercentageBasedOn = JCS.Components.NeroBar.NeroBarPercentageCalculationModes.ValueAndSegment2StartThreshold
        Me.PB1.Segment1Color = System.Drawing.SystemColors.ButtonFace
        Me.PB1.Segment2Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PB1.SegmentCount = JCS.Components.NeroBar.NeroBarSegments.Two
        Me.PB1.Size = New System.Drawing.Size(538, 16)
        Me.PB1.TabIndex = 12
        Me.PB1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.GBmp3)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PB1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label7)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ProgressBar1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lvA)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lbltt)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.lblct)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(678, 417)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(678, 464)
        Me.ToolStripContainer1.TabIndex = 13
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStrip1)
        '
        'aEncoder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(678, 464)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(588, 484)
        Me.Name = "aEncoder"
        Me.Text = "Convertir Audio"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GBmp3.ResumeLayout(False)
        Me.GBmp3.PerformLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblct As System.Windows.Forms.Label
    Friend WithEvents lbltt As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSCAMP3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TSlbl1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents IL1 As System.Windows.Forms.ImageList
    Friend WithEvents GBmp3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvA As System.Windows.Forms.ListView
    Friend WithEvents CIfile As System.Windows.Forms.ColumnHeader
    Friend WithEvents CIestado As System.Windows.Forms.ColumnHeader
    Friend WithEvents SFD1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TSopen As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiarchivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmicarpeta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsFind As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents FixtxtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListaPLMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PB1 As JCS.Components.NeroBar
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents chkBorrar As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

End Class
