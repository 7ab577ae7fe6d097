<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.AplicaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HistorialDeLaAplicaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EstadísticasDeLaAplicaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpcionesDeLaAplicaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SobreLaAplicaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SobreLaAplicaciónToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AgradecimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBar1 = New System.Windows.Forms.ToolStrip
        Me.ANADIR = New System.Windows.Forms.ToolStripButton
        Me.LIMPIAR = New System.Windows.Forms.ToolStripButton
        Me.restore = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.___SEP___ = New System.Windows.Forms.ToolStripSeparator
        Me.HIST = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.ROMSN = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.pbar = New System.Windows.Forms.ProgressBar
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ROM_OPEN = New System.Windows.Forms.OpenFileDialog
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.porcientos = New System.Windows.Forms.ImageList(Me.components)
        Me.dgrid = New System.Windows.Forms.DataGridView
        Me.zicon = New System.Windows.Forms.DataGridViewImageColumn
        Me.zname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.zsize = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.noimg = New System.Windows.Forms.ImageList(Me.components)
        Me.MainMenu1.SuspendLayout()
        Me.ToolBar1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AplicaciónToolStripMenuItem, Me.SobreLaAplicaciónToolStripMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(784, 24)
        Me.MainMenu1.TabIndex = 0
        Me.MainMenu1.Text = "MenuStrip1"
        '
        'AplicaciónToolStripMenuItem
        '
        Me.AplicaciónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HistorialDeLaAplicaciónToolStripMenuItem, Me.EstadísticasDeLaAplicaciónToolStripMenuItem, Me.OpcionesDeLaAplicaciónToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.AplicaciónToolStripMenuItem.Name = "AplicaciónToolStripMenuItem"
        Me.AplicaciónToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.AplicaciónToolStripMenuItem.Text = "VBlank"
        '
        'HistorialDeLaAplicaciónToolStripMenuItem
        '
        Me.HistorialDeLaAplicaciónToolStripMenuItem.Name = "HistorialDeLaAplicaciónToolStripMenuItem"
        Me.HistorialDeLaAplicaciónToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.HistorialDeLaAplicaciónToolStripMenuItem.Text = "VBlank"
        '
        'EstadísticasDeLaAplicaciónToolStripMenuItem
        '
        Me.EstadísticasDeLaAplicaciónToolStripMenuItem.Name = "EstadísticasDeLaAplicaciónToolStripMenuItem"
        Me.EstadísticasDeLaAplicaciónToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.EstadísticasDeLaAplicaciónToolStripMenuItem.Text = "VBlank"
        '
        'OpcionesDeLaAplicaciónToolStripMenuItem
        '
        Me.OpcionesDeLaAplicaciónToolStripMenuItem.Name = "OpcionesDeLaAplicaciónToolStripMenuItem"
        Me.OpcionesDeLaAplicaciónToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.OpcionesDeLaAplicaciónToolStripMenuItem.Text = "VBlank"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(107, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.SalirToolStripMenuItem.Text = "VBlank"
        '
        'SobreLaAplicaciónToolStripMenuItem
        '
        Me.SobreLaAplicaciónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SobreLaAplicaciónToolStripMenuItem1, Me.AgradecimientosToolStripMenuItem, Me.ToolStripSeparator2, Me.AyudaToolStripMenuItem})
        Me.SobreLaAplicaciónToolStripMenuItem.Name = "SobreLaAplicaciónToolStripMenuItem"
        Me.SobreLaAplicaciónToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.SobreLaAplicaciónToolStripMenuItem.Text = "VBlank"
        '
        'SobreLaAplicaciónToolStripMenuItem1
        '
        Me.SobreLaAplicaciónToolStripMenuItem1.Name = "SobreLaAplicaciónToolStripMenuItem1"
        Me.SobreLaAplicaciónToolStripMenuItem1.Size = New System.Drawing.Size(110, 22)
        Me.SobreLaAplicaciónToolStripMenuItem1.Text = "VBlank"
        '
        'AgradecimientosToolStripMenuItem
        '
        Me.AgradecimientosToolStripMenuItem.Name = "AgradecimientosToolStripMenuItem"
        Me.AgradecimientosToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.AgradecimientosToolStripMenuItem.Text = "VBlank"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(107, 6)
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.AyudaToolStripMenuItem.Text = "VBlank"
        '
        'ToolBar1
        '
        Me.ToolBar1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ANADIR, Me.LIMPIAR, Me.restore, Me.ToolStripButton1, Me.___SEP___, Me.HIST, Me.ToolStripButton4, Me.ToolStripButton2})
        Me.ToolBar1.Location = New System.Drawing.Point(0, 24)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.Size = New System.Drawing.Size(784, 54)
        Me.ToolBar1.TabIndex = 1
        Me.ToolBar1.Text = "ToolBar1"
        '
        'ANADIR
        '
        Me.ANADIR.Image = CType(resources.GetObject("ANADIR.Image"), System.Drawing.Image)
        Me.ANADIR.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ANADIR.Name = "ANADIR"
        Me.ANADIR.Size = New System.Drawing.Size(47, 51)
        Me.ANADIR.Text = "VBlank"
        Me.ANADIR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ANADIR.ToolTipText = "x"
        '
        'LIMPIAR
        '
        Me.LIMPIAR.Image = CType(resources.GetObject("LIMPIAR.Image"), System.Drawing.Image)
        Me.LIMPIAR.ImageTransparentColor = System.Drawing.Color.Lime
        Me.LIMPIAR.Name = "LIMPIAR"
        Me.LIMPIAR.Size = New System.Drawing.Size(47, 51)
        Me.LIMPIAR.Text = "VBlank"
        Me.LIMPIAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.LIMPIAR.ToolTipText = "x"
        '
        'restore
        '
        Me.restore.Image = CType(resources.GetObject("restore.Image"), System.Drawing.Image)
        Me.restore.ImageTransparentColor = System.Drawing.Color.White
        Me.restore.Name = "restore"
        Me.restore.Size = New System.Drawing.Size(47, 51)
        Me.restore.Text = "VBlank"
        Me.restore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.restore.ToolTipText = "x"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(47, 51)
        Me.ToolStripButton1.Text = "VBlank"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.ToolTipText = "x"
        '
        '___SEP___
        '
        Me.___SEP___.Name = "___SEP___"
        Me.___SEP___.Size = New System.Drawing.Size(6, 54)
        '
        'HIST
        '
        Me.HIST.Image = CType(resources.GetObject("HIST.Image"), System.Drawing.Image)
        Me.HIST.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HIST.Name = "HIST"
        Me.HIST.Size = New System.Drawing.Size(47, 51)
        Me.HIST.Text = "VBlank"
        Me.HIST.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.HIST.ToolTipText = "x"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(47, 51)
        Me.ToolStripButton4.Text = "VBlank"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton4.ToolTipText = "x"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(47, 51)
        Me.ToolStripButton2.Text = "VBlank"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.ToolTipText = "x"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "VBlank"
        '
        'ROMSN
        '
        Me.ROMSN.AutoSize = True
        Me.ROMSN.Location = New System.Drawing.Point(149, 89)
        Me.ROMSN.Name = "ROMSN"
        Me.ROMSN.Size = New System.Drawing.Size(13, 13)
        Me.ROMSN.TabIndex = 3
        Me.ROMSN.Text = "0"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(628, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 27)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "VBlank"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.ImageIndex = 0
        Me.Button2.ImageList = Me.ImageList2
        Me.Button2.Location = New System.Drawing.Point(9, 457)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 23)
        Me.Button2.TabIndex = 6
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Black
        Me.ImageList2.Images.SetKeyName(0, "kitarlista.bmp")
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 483)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "VBlank"
        '
        'pbar
        '
        Me.pbar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbar.Location = New System.Drawing.Point(0, 541)
        Me.pbar.Name = "pbar"
        Me.pbar.Size = New System.Drawing.Size(784, 23)
        Me.pbar.Step = 1
        Me.pbar.TabIndex = 8
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NDS Rom Cleaner - Por favor espere..."
        '
        'ROM_OPEN
        '
        Me.ROM_OPEN.FileName = "OpenFileDialog1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 497)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(356, 43)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(632, 392)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(149, 146)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'porcientos
        '
        Me.porcientos.ImageStream = CType(resources.GetObject("porcientos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.porcientos.TransparentColor = System.Drawing.Color.Transparent
        Me.porcientos.Images.SetKeyName(0, "001.ico")
        Me.porcientos.Images.SetKeyName(1, "002.ico")
        Me.porcientos.Images.SetKeyName(2, "003.ico")
        Me.porcientos.Images.SetKeyName(3, "004.ico")
        Me.porcientos.Images.SetKeyName(4, "005.ico")
        Me.porcientos.Images.SetKeyName(5, "006.ico")
        Me.porcientos.Images.SetKeyName(6, "007.ico")
        Me.porcientos.Images.SetKeyName(7, "008.ico")
        Me.porcientos.Images.SetKeyName(8, "009.ico")
        Me.porcientos.Images.SetKeyName(9, "010.ico")
        Me.porcientos.Images.SetKeyName(10, "011.ico")
        Me.porcientos.Images.SetKeyName(11, "012.ico")
        Me.porcientos.Images.SetKeyName(12, "013.ico")
        Me.porcientos.Images.SetKeyName(13, "014.ico")
        Me.porcientos.Images.SetKeyName(14, "015.ico")
        Me.porcientos.Images.SetKeyName(15, "016.ico")
        '
        'dgrid
        '
        Me.dgrid.AllowUserToAddRows = False
        Me.dgrid.AllowUserToDeleteRows = False
        Me.dgrid.AllowUserToResizeColumns = False
        Me.dgrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgrid.BackgroundColor = System.Drawing.Color.White
        Me.dgrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.dgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.zicon, Me.zname, Me.zsize})
        Me.dgrid.Location = New System.Drawing.Point(9, 104)
        Me.dgrid.Name = "dgrid"
        Me.dgrid.ReadOnly = True
        Me.dgrid.RowHeadersWidth = 35
        Me.dgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgrid.Size = New System.Drawing.Size(613, 335)
        Me.dgrid.TabIndex = 12
        '
        'zicon
        '
        Me.zicon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.zicon.HeaderText = "ICO:"
        Me.zicon.Name = "zicon"
        Me.zicon.ReadOnly = True
        Me.zicon.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.zicon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.zicon.Width = 53
        '
        'zname
        '
        Me.zname.HeaderText = "VBlank"
        Me.zname.Name = "zname"
        Me.zname.ReadOnly = True
        Me.zname.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.zname.Width = 66
        '
        'zsize
        '
        Me.zsize.HeaderText = ""
        Me.zsize.Name = "zsize"
        Me.zsize.ReadOnly = True
        Me.zsize.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.zsize.Width = 19
        '
        'noimg
        '
        Me.noimg.ImageStream = CType(resources.GetObject("noimg.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.noimg.TransparentColor = System.Drawing.Color.Transparent
        Me.noimg.Images.SetKeyName(0, "noimage.png")
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(784, 564)
        Me.Controls.Add(Me.dgrid)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pbar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ROMSN)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NDS Rom Cleaner 2.0b"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ToolBar1.ResumeLayout(False)
        Me.ToolBar1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents AplicaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistorialDeLaAplicaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstadísticasDeLaAplicaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpcionesDeLaAplicaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SobreLaAplicaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SobreLaAplicaciónToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgradecimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ANADIR As System.Windows.Forms.ToolStripButton
    Friend WithEvents LIMPIAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ___SEP___ As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HIST As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ROMSN As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pbar As System.Windows.Forms.ProgressBar
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ROM_OPEN As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents restore As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents porcientos As System.Windows.Forms.ImageList
    Friend WithEvents dgrid As System.Windows.Forms.DataGridView
    Friend WithEvents noimg As System.Windows.Forms.ImageList
    Friend WithEvents zicon As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents zname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents zsize As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
