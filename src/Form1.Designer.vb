Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.BTamañoX = New System.Windows.Forms.TrackBar()
        Me.BTamañoY = New System.Windows.Forms.TrackBar()
        Me.BPosicionInicialX = New System.Windows.Forms.TrackBar()
        Me.BPosicionInicialY = New System.Windows.Forms.TrackBar()
        Me.LabelTamañoY = New System.Windows.Forms.Label()
        Me.LabelTamañoX = New System.Windows.Forms.Label()
        Me.BTamañoFuente = New System.Windows.Forms.TrackBar()
        Me.LabelTamañoFuete = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelMargen = New System.Windows.Forms.Label()
        Me.LabelMTamañoFuente = New System.Windows.Forms.Label()
        Me.CNegrita = New System.Windows.Forms.CheckBox()
        Me.CCursiva = New System.Windows.Forms.CheckBox()
        Me.LabelMHagaClickSobre = New System.Windows.Forms.Label()
        Me.BAnterior = New System.Windows.Forms.Button()
        Me.BSiguiente = New System.Windows.Forms.Button()
        Me.ONumeros = New System.Windows.Forms.RadioButton()
        Me.OMayusculas = New System.Windows.Forms.RadioButton()
        Me.OMinusculas = New System.Windows.Forms.RadioButton()
        Me.BCargar = New System.Windows.Forms.Button()
        Me.BGuardar = New System.Windows.Forms.Button()
        Me.BNuevo = New System.Windows.Forms.Button()
        Me.BGenerar = New System.Windows.Forms.Button()
        Me.NombreFuente = New System.Windows.Forms.ComboBox()
        Me.LabelMFuente = New System.Windows.Forms.Label()
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LabelMCaracter = New System.Windows.Forms.Label()
        Me.LabelCaracter = New System.Windows.Forms.Label()
        Me.AutoTamaño = New System.Windows.Forms.CheckBox()
        Me.AutoCentradoHorizontal = New System.Windows.Forms.CheckBox()
        Me.AutoCentradoVertical = New System.Windows.Forms.CheckBox()
        Me.EliminarMargen = New System.Windows.Forms.CheckBox()
        Me.LabelPosicionX = New System.Windows.Forms.Label()
        Me.LabelPosicionY = New System.Windows.Forms.Label()
        Me.LabelModo = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuArchi = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNuevo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCargar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuGuardar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSalir = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuConfigurar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAsociarArchivos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuEjemploNumeros = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEjemploMayusculas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEjemploMinusculas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLenguaje = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEspañol = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuIngles = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAcercaDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.BDerecha = New System.Windows.Forms.Button()
        Me.BIzquierda = New System.Windows.Forms.Button()
        Me.BBajar = New System.Windows.Forms.Button()
        Me.BSubir = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ODigitos1 = New System.Windows.Forms.RadioButton()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.ODigitos2 = New System.Windows.Forms.RadioButton()
        CType(Me.BTamañoX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTamañoY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPosicionInicialX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPosicionInicialY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTamañoFuente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BTamañoX
        '
        Me.BTamañoX.BackColor = System.Drawing.Color.DimGray
        Me.BTamañoX.Enabled = False
        Me.BTamañoX.Location = New System.Drawing.Point(105, 38)
        Me.BTamañoX.Maximum = 48
        Me.BTamañoX.Minimum = 1
        Me.BTamañoX.Name = "BTamañoX"
        Me.BTamañoX.Size = New System.Drawing.Size(400, 45)
        Me.BTamañoX.TabIndex = 1
        Me.BTamañoX.Value = 8
        '
        'BTamañoY
        '
        Me.BTamañoY.BackColor = System.Drawing.Color.DimGray
        Me.BTamañoY.Enabled = False
        Me.BTamañoY.Location = New System.Drawing.Point(12, 126)
        Me.BTamañoY.Maximum = 64
        Me.BTamañoY.Minimum = 1
        Me.BTamañoY.Name = "BTamañoY"
        Me.BTamañoY.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BTamañoY.Size = New System.Drawing.Size(45, 527)
        Me.BTamañoY.TabIndex = 2
        Me.BTamañoY.Value = 57
        '
        'BPosicionInicialX
        '
        Me.BPosicionInicialX.BackColor = System.Drawing.Color.DimGray
        Me.BPosicionInicialX.Enabled = False
        Me.BPosicionInicialX.Location = New System.Drawing.Point(105, 81)
        Me.BPosicionInicialX.Maximum = 50
        Me.BPosicionInicialX.Name = "BPosicionInicialX"
        Me.BPosicionInicialX.Size = New System.Drawing.Size(400, 45)
        Me.BPosicionInicialX.TabIndex = 3
        Me.BPosicionInicialX.Value = 25
        '
        'BPosicionInicialY
        '
        Me.BPosicionInicialY.BackColor = System.Drawing.Color.DimGray
        Me.BPosicionInicialY.Enabled = False
        Me.BPosicionInicialY.Location = New System.Drawing.Point(63, 126)
        Me.BPosicionInicialY.Maximum = 60
        Me.BPosicionInicialY.Name = "BPosicionInicialY"
        Me.BPosicionInicialY.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.BPosicionInicialY.Size = New System.Drawing.Size(45, 527)
        Me.BPosicionInicialY.TabIndex = 4
        Me.BPosicionInicialY.Value = 30
        '
        'LabelTamañoY
        '
        Me.LabelTamañoY.BackColor = System.Drawing.Color.Black
        Me.LabelTamañoY.ForeColor = System.Drawing.Color.White
        Me.LabelTamañoY.Location = New System.Drawing.Point(10, 117)
        Me.LabelTamañoY.Name = "LabelTamañoY"
        Me.LabelTamañoY.Size = New System.Drawing.Size(25, 13)
        Me.LabelTamañoY.TabIndex = 6
        Me.LabelTamañoY.Text = "0"
        Me.LabelTamañoY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelTamañoX
        '
        Me.LabelTamañoX.BackColor = System.Drawing.Color.Black
        Me.LabelTamañoX.ForeColor = System.Drawing.Color.White
        Me.LabelTamañoX.Location = New System.Drawing.Point(85, 42)
        Me.LabelTamañoX.Name = "LabelTamañoX"
        Me.LabelTamañoX.Size = New System.Drawing.Size(25, 13)
        Me.LabelTamañoX.TabIndex = 7
        Me.LabelTamañoX.Text = "0"
        Me.LabelTamañoX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTamañoFuente
        '
        Me.BTamañoFuente.BackColor = System.Drawing.Color.DimGray
        Me.BTamañoFuente.Enabled = False
        Me.BTamañoFuente.Location = New System.Drawing.Point(543, 531)
        Me.BTamañoFuente.Maximum = 65
        Me.BTamañoFuente.Minimum = 1
        Me.BTamañoFuente.Name = "BTamañoFuente"
        Me.BTamañoFuente.Size = New System.Drawing.Size(512, 45)
        Me.BTamañoFuente.TabIndex = 8
        Me.BTamañoFuente.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.BTamañoFuente.Value = 7
        '
        'LabelTamañoFuete
        '
        Me.LabelTamañoFuete.BackColor = System.Drawing.Color.Black
        Me.LabelTamañoFuete.ForeColor = System.Drawing.Color.White
        Me.LabelTamañoFuete.Location = New System.Drawing.Point(829, 521)
        Me.LabelTamañoFuete.Name = "LabelTamañoFuete"
        Me.LabelTamañoFuete.Size = New System.Drawing.Size(25, 13)
        Me.LabelTamañoFuete.TabIndex = 9
        Me.LabelTamañoFuete.Text = "0"
        Me.LabelTamañoFuete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.ForeColor = System.Drawing.Color.LightGray
        Me.Label1.Location = New System.Drawing.Point(252, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Tamaño Imagen"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMargen
        '
        Me.LabelMargen.BackColor = System.Drawing.Color.DimGray
        Me.LabelMargen.ForeColor = System.Drawing.Color.LightGray
        Me.LabelMargen.Location = New System.Drawing.Point(220, 69)
        Me.LabelMargen.Name = "LabelMargen"
        Me.LabelMargen.Size = New System.Drawing.Size(171, 13)
        Me.LabelMargen.TabIndex = 11
        Me.LabelMargen.Text = "Posicion Fuente"
        Me.LabelMargen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMTamañoFuente
        '
        Me.LabelMTamañoFuente.AutoSize = True
        Me.LabelMTamañoFuente.BackColor = System.Drawing.Color.DimGray
        Me.LabelMTamañoFuente.ForeColor = System.Drawing.Color.LightGray
        Me.LabelMTamañoFuente.Location = New System.Drawing.Point(741, 521)
        Me.LabelMTamañoFuente.Name = "LabelMTamañoFuente"
        Me.LabelMTamañoFuente.Size = New System.Drawing.Size(82, 13)
        Me.LabelMTamañoFuente.TabIndex = 12
        Me.LabelMTamañoFuente.Text = "Tamaño Fuente"
        Me.LabelMTamañoFuente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CNegrita
        '
        Me.CNegrita.Appearance = System.Windows.Forms.Appearance.Button
        Me.CNegrita.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CNegrita.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CNegrita.Enabled = False
        Me.CNegrita.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.CNegrita.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CNegrita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNegrita.Location = New System.Drawing.Point(853, 476)
        Me.CNegrita.Name = "CNegrita"
        Me.CNegrita.Size = New System.Drawing.Size(97, 28)
        Me.CNegrita.TabIndex = 13
        Me.CNegrita.Text = "Negrita"
        Me.CNegrita.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CNegrita.UseVisualStyleBackColor = False
        '
        'CCursiva
        '
        Me.CCursiva.Appearance = System.Windows.Forms.Appearance.Button
        Me.CCursiva.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CCursiva.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CCursiva.Enabled = False
        Me.CCursiva.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.CCursiva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CCursiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCursiva.Location = New System.Drawing.Point(956, 476)
        Me.CCursiva.Name = "CCursiva"
        Me.CCursiva.Size = New System.Drawing.Size(97, 28)
        Me.CCursiva.TabIndex = 14
        Me.CCursiva.Text = "Cursiva"
        Me.CCursiva.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CCursiva.UseVisualStyleBackColor = False
        '
        'LabelMHagaClickSobre
        '
        Me.LabelMHagaClickSobre.AutoSize = True
        Me.LabelMHagaClickSobre.ForeColor = System.Drawing.Color.LightGray
        Me.LabelMHagaClickSobre.Location = New System.Drawing.Point(540, 36)
        Me.LabelMHagaClickSobre.Name = "LabelMHagaClickSobre"
        Me.LabelMHagaClickSobre.Size = New System.Drawing.Size(194, 13)
        Me.LabelMHagaClickSobre.TabIndex = 15
        Me.LabelMHagaClickSobre.Text = "Haga clic sobre el caracter para ampliar"
        '
        'BAnterior
        '
        Me.BAnterior.Enabled = False
        Me.BAnterior.Location = New System.Drawing.Point(224, 620)
        Me.BAnterior.Name = "BAnterior"
        Me.BAnterior.Size = New System.Drawing.Size(103, 27)
        Me.BAnterior.TabIndex = 16
        Me.BAnterior.Text = "Anterior"
        Me.BAnterior.UseVisualStyleBackColor = True
        '
        'BSiguiente
        '
        Me.BSiguiente.Enabled = False
        Me.BSiguiente.Location = New System.Drawing.Point(333, 620)
        Me.BSiguiente.Name = "BSiguiente"
        Me.BSiguiente.Size = New System.Drawing.Size(103, 27)
        Me.BSiguiente.TabIndex = 17
        Me.BSiguiente.Text = "Siguiente"
        Me.BSiguiente.UseVisualStyleBackColor = True
        '
        'ONumeros
        '
        Me.ONumeros.Appearance = System.Windows.Forms.Appearance.Button
        Me.ONumeros.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ONumeros.Enabled = False
        Me.ONumeros.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.ONumeros.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ONumeros.Location = New System.Drawing.Point(739, 361)
        Me.ONumeros.Name = "ONumeros"
        Me.ONumeros.Size = New System.Drawing.Size(105, 28)
        Me.ONumeros.TabIndex = 18
        Me.ONumeros.Text = "Numeros"
        Me.ONumeros.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ONumeros.UseVisualStyleBackColor = False
        '
        'OMayusculas
        '
        Me.OMayusculas.Appearance = System.Windows.Forms.Appearance.Button
        Me.OMayusculas.BackColor = System.Drawing.Color.WhiteSmoke
        Me.OMayusculas.Enabled = False
        Me.OMayusculas.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.OMayusculas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OMayusculas.Location = New System.Drawing.Point(843, 361)
        Me.OMayusculas.Name = "OMayusculas"
        Me.OMayusculas.Size = New System.Drawing.Size(105, 28)
        Me.OMayusculas.TabIndex = 19
        Me.OMayusculas.Text = "Letras Mayusculas"
        Me.OMayusculas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OMayusculas.UseVisualStyleBackColor = False
        '
        'OMinusculas
        '
        Me.OMinusculas.Appearance = System.Windows.Forms.Appearance.Button
        Me.OMinusculas.BackColor = System.Drawing.Color.WhiteSmoke
        Me.OMinusculas.Enabled = False
        Me.OMinusculas.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.OMinusculas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OMinusculas.Location = New System.Drawing.Point(947, 361)
        Me.OMinusculas.Name = "OMinusculas"
        Me.OMinusculas.Size = New System.Drawing.Size(105, 28)
        Me.OMinusculas.TabIndex = 20
        Me.OMinusculas.Text = "Letras Minusculas"
        Me.OMinusculas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OMinusculas.UseVisualStyleBackColor = False
        '
        'BCargar
        '
        Me.BCargar.Location = New System.Drawing.Point(658, 600)
        Me.BCargar.Name = "BCargar"
        Me.BCargar.Size = New System.Drawing.Size(116, 39)
        Me.BCargar.TabIndex = 26
        Me.BCargar.Text = "Cargar"
        Me.BCargar.UseVisualStyleBackColor = True
        '
        'BGuardar
        '
        Me.BGuardar.Enabled = False
        Me.BGuardar.Location = New System.Drawing.Point(780, 600)
        Me.BGuardar.Name = "BGuardar"
        Me.BGuardar.Size = New System.Drawing.Size(116, 39)
        Me.BGuardar.TabIndex = 27
        Me.BGuardar.Text = "Guardar"
        Me.BGuardar.UseVisualStyleBackColor = True
        '
        'BNuevo
        '
        Me.BNuevo.Location = New System.Drawing.Point(536, 600)
        Me.BNuevo.Name = "BNuevo"
        Me.BNuevo.Size = New System.Drawing.Size(116, 39)
        Me.BNuevo.TabIndex = 28
        Me.BNuevo.Text = "Nuevo"
        Me.BNuevo.UseVisualStyleBackColor = True
        '
        'BGenerar
        '
        Me.BGenerar.Enabled = False
        Me.BGenerar.Location = New System.Drawing.Point(902, 590)
        Me.BGenerar.Name = "BGenerar"
        Me.BGenerar.Size = New System.Drawing.Size(170, 49)
        Me.BGenerar.TabIndex = 29
        Me.BGenerar.Text = "Generar Codigo"
        Me.BGenerar.UseVisualStyleBackColor = True
        '
        'NombreFuente
        '
        Me.NombreFuente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NombreFuente.Enabled = False
        Me.NombreFuente.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NombreFuente.FormattingEnabled = True
        Me.NombreFuente.Location = New System.Drawing.Point(543, 480)
        Me.NombreFuente.Name = "NombreFuente"
        Me.NombreFuente.Size = New System.Drawing.Size(304, 24)
        Me.NombreFuente.TabIndex = 30
        '
        'LabelMFuente
        '
        Me.LabelMFuente.AutoSize = True
        Me.LabelMFuente.BackColor = System.Drawing.Color.DimGray
        Me.LabelMFuente.ForeColor = System.Drawing.Color.LightGray
        Me.LabelMFuente.Location = New System.Drawing.Point(540, 465)
        Me.LabelMFuente.Name = "LabelMFuente"
        Me.LabelMFuente.Size = New System.Drawing.Size(40, 13)
        Me.LabelMFuente.TabIndex = 31
        Me.LabelMFuente.Text = "Fuente"
        '
        'SaveFile
        '
        Me.SaveFile.Filter = "Caracteres para MSP430|*.K2Font"
        '
        'OpenFile
        '
        Me.OpenFile.Filter = "Caracteres para MSP430|*.K2Font"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Gold
        Me.LinkLabel1.Location = New System.Drawing.Point(971, 36)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(101, 13)
        Me.LinkLabel1.TabIndex = 32
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "PribeTra.NET"
        '
        'LabelMCaracter
        '
        Me.LabelMCaracter.AutoSize = True
        Me.LabelMCaracter.BackColor = System.Drawing.Color.DimGray
        Me.LabelMCaracter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMCaracter.ForeColor = System.Drawing.Color.LightGray
        Me.LabelMCaracter.Location = New System.Drawing.Point(137, 627)
        Me.LabelMCaracter.Name = "LabelMCaracter"
        Me.LabelMCaracter.Size = New System.Drawing.Size(50, 13)
        Me.LabelMCaracter.TabIndex = 33
        Me.LabelMCaracter.Text = "Caracter:"
        Me.LabelMCaracter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCaracter
        '
        Me.LabelCaracter.BackColor = System.Drawing.Color.Black
        Me.LabelCaracter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCaracter.ForeColor = System.Drawing.Color.White
        Me.LabelCaracter.Location = New System.Drawing.Point(188, 626)
        Me.LabelCaracter.Name = "LabelCaracter"
        Me.LabelCaracter.Size = New System.Drawing.Size(25, 15)
        Me.LabelCaracter.TabIndex = 34
        Me.LabelCaracter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AutoTamaño
        '
        Me.AutoTamaño.Appearance = System.Windows.Forms.Appearance.Button
        Me.AutoTamaño.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AutoTamaño.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AutoTamaño.Enabled = False
        Me.AutoTamaño.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.AutoTamaño.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AutoTamaño.Location = New System.Drawing.Point(543, 416)
        Me.AutoTamaño.Name = "AutoTamaño"
        Me.AutoTamaño.Size = New System.Drawing.Size(125, 28)
        Me.AutoTamaño.TabIndex = 35
        Me.AutoTamaño.Text = "Tamaño Automatico"
        Me.AutoTamaño.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AutoTamaño.UseVisualStyleBackColor = False
        '
        'AutoCentradoHorizontal
        '
        Me.AutoCentradoHorizontal.Appearance = System.Windows.Forms.Appearance.Button
        Me.AutoCentradoHorizontal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AutoCentradoHorizontal.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AutoCentradoHorizontal.Enabled = False
        Me.AutoCentradoHorizontal.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.AutoCentradoHorizontal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AutoCentradoHorizontal.Location = New System.Drawing.Point(672, 416)
        Me.AutoCentradoHorizontal.Name = "AutoCentradoHorizontal"
        Me.AutoCentradoHorizontal.Size = New System.Drawing.Size(125, 28)
        Me.AutoCentradoHorizontal.TabIndex = 36
        Me.AutoCentradoHorizontal.Text = "Centrado Horizontal"
        Me.AutoCentradoHorizontal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AutoCentradoHorizontal.UseVisualStyleBackColor = False
        '
        'AutoCentradoVertical
        '
        Me.AutoCentradoVertical.Appearance = System.Windows.Forms.Appearance.Button
        Me.AutoCentradoVertical.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AutoCentradoVertical.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AutoCentradoVertical.Enabled = False
        Me.AutoCentradoVertical.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.AutoCentradoVertical.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AutoCentradoVertical.Location = New System.Drawing.Point(801, 416)
        Me.AutoCentradoVertical.Name = "AutoCentradoVertical"
        Me.AutoCentradoVertical.Size = New System.Drawing.Size(125, 28)
        Me.AutoCentradoVertical.TabIndex = 37
        Me.AutoCentradoVertical.Text = "Centrado Vertical"
        Me.AutoCentradoVertical.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.AutoCentradoVertical.UseVisualStyleBackColor = False
        '
        'EliminarMargen
        '
        Me.EliminarMargen.Appearance = System.Windows.Forms.Appearance.Button
        Me.EliminarMargen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.EliminarMargen.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.EliminarMargen.Enabled = False
        Me.EliminarMargen.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.EliminarMargen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EliminarMargen.Location = New System.Drawing.Point(930, 416)
        Me.EliminarMargen.Name = "EliminarMargen"
        Me.EliminarMargen.Size = New System.Drawing.Size(125, 28)
        Me.EliminarMargen.TabIndex = 38
        Me.EliminarMargen.Text = "Eliminar Margenes Fte."
        Me.EliminarMargen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.EliminarMargen.UseVisualStyleBackColor = False
        '
        'LabelPosicionX
        '
        Me.LabelPosicionX.BackColor = System.Drawing.Color.Black
        Me.LabelPosicionX.ForeColor = System.Drawing.Color.White
        Me.LabelPosicionX.Location = New System.Drawing.Point(85, 85)
        Me.LabelPosicionX.Name = "LabelPosicionX"
        Me.LabelPosicionX.Size = New System.Drawing.Size(25, 13)
        Me.LabelPosicionX.TabIndex = 39
        Me.LabelPosicionX.Text = "0"
        Me.LabelPosicionX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelPosicionY
        '
        Me.LabelPosicionY.BackColor = System.Drawing.Color.Black
        Me.LabelPosicionY.ForeColor = System.Drawing.Color.White
        Me.LabelPosicionY.Location = New System.Drawing.Point(61, 117)
        Me.LabelPosicionY.Name = "LabelPosicionY"
        Me.LabelPosicionY.Size = New System.Drawing.Size(25, 13)
        Me.LabelPosicionY.TabIndex = 40
        Me.LabelPosicionY.Text = "0"
        Me.LabelPosicionY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelModo
        '
        Me.LabelModo.BackColor = System.Drawing.Color.DarkGray
        Me.LabelModo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelModo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelModo.Location = New System.Drawing.Point(747, 36)
        Me.LabelModo.Name = "LabelModo"
        Me.LabelModo.Size = New System.Drawing.Size(84, 13)
        Me.LabelModo.TabIndex = 41
        Me.LabelModo.Text = "Modo Edición"
        Me.LabelModo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelModo.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuArchi, Me.MenuConfigurar, Me.MenuLenguaje, Me.MenuAcercaDe})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1084, 24)
        Me.MenuStrip1.TabIndex = 44
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuArchi
        '
        Me.MenuArchi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNuevo, Me.MenuCargar, Me.MenuGuardar, Me.ToolStripMenuItem2, Me.MenuSalir})
        Me.MenuArchi.Name = "MenuArchi"
        Me.MenuArchi.Size = New System.Drawing.Size(60, 20)
        Me.MenuArchi.Text = "Archivo"
        '
        'MenuNuevo
        '
        Me.MenuNuevo.Name = "MenuNuevo"
        Me.MenuNuevo.Size = New System.Drawing.Size(116, 22)
        Me.MenuNuevo.Text = "Nuevo"
        '
        'MenuCargar
        '
        Me.MenuCargar.Name = "MenuCargar"
        Me.MenuCargar.Size = New System.Drawing.Size(116, 22)
        Me.MenuCargar.Text = "Cargar"
        '
        'MenuGuardar
        '
        Me.MenuGuardar.Name = "MenuGuardar"
        Me.MenuGuardar.Size = New System.Drawing.Size(116, 22)
        Me.MenuGuardar.Text = "Guardar"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(113, 6)
        '
        'MenuSalir
        '
        Me.MenuSalir.Name = "MenuSalir"
        Me.MenuSalir.Size = New System.Drawing.Size(116, 22)
        Me.MenuSalir.Text = "Salir"
        '
        'MenuConfigurar
        '
        Me.MenuConfigurar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAsociarArchivos, Me.ToolStripMenuItem3, Me.MenuEjemploNumeros, Me.MenuEjemploMayusculas, Me.MenuEjemploMinusculas})
        Me.MenuConfigurar.Name = "MenuConfigurar"
        Me.MenuConfigurar.Size = New System.Drawing.Size(95, 20)
        Me.MenuConfigurar.Text = "Configuración"
        '
        'MenuAsociarArchivos
        '
        Me.MenuAsociarArchivos.Name = "MenuAsociarArchivos"
        Me.MenuAsociarArchivos.Size = New System.Drawing.Size(256, 22)
        Me.MenuAsociarArchivos.Text = "Asociar archivos .K2F"
        Me.MenuAsociarArchivos.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(253, 6)
        Me.ToolStripMenuItem3.Visible = False
        '
        'MenuEjemploNumeros
        '
        Me.MenuEjemploNumeros.Name = "MenuEjemploNumeros"
        Me.MenuEjemploNumeros.Size = New System.Drawing.Size(256, 22)
        Me.MenuEjemploNumeros.Text = "Texto de ejemplo para Numero"
        '
        'MenuEjemploMayusculas
        '
        Me.MenuEjemploMayusculas.Name = "MenuEjemploMayusculas"
        Me.MenuEjemploMayusculas.Size = New System.Drawing.Size(256, 22)
        Me.MenuEjemploMayusculas.Text = "Texto de ejemplo para Mayusculas"
        '
        'MenuEjemploMinusculas
        '
        Me.MenuEjemploMinusculas.Name = "MenuEjemploMinusculas"
        Me.MenuEjemploMinusculas.Size = New System.Drawing.Size(256, 22)
        Me.MenuEjemploMinusculas.Text = "Texto de ejemplo para Minusculas"
        '
        'MenuLenguaje
        '
        Me.MenuLenguaje.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEspañol, Me.MenuIngles})
        Me.MenuLenguaje.Name = "MenuLenguaje"
        Me.MenuLenguaje.Size = New System.Drawing.Size(71, 20)
        Me.MenuLenguaje.Text = "Language"
        '
        'MenuEspañol
        '
        Me.MenuEspañol.Checked = True
        Me.MenuEspañol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuEspañol.Name = "MenuEspañol"
        Me.MenuEspañol.Size = New System.Drawing.Size(115, 22)
        Me.MenuEspañol.Text = "Spanish"
        '
        'MenuIngles
        '
        Me.MenuIngles.Name = "MenuIngles"
        Me.MenuIngles.Size = New System.Drawing.Size(115, 22)
        Me.MenuIngles.Text = "English"
        '
        'MenuAcercaDe
        '
        Me.MenuAcercaDe.Name = "MenuAcercaDe"
        Me.MenuAcercaDe.Size = New System.Drawing.Size(80, 20)
        Me.MenuAcercaDe.Text = "Acerca de..."
        '
        'BDerecha
        '
        Me.BDerecha.Enabled = False
        Me.BDerecha.Image = My.Resources.Resources.derecha10x10
        Me.BDerecha.Location = New System.Drawing.Point(47, 56)
        Me.BDerecha.Name = "BDerecha"
        Me.BDerecha.Size = New System.Drawing.Size(48, 27)
        Me.BDerecha.TabIndex = 24
        Me.BDerecha.UseVisualStyleBackColor = True
        '
        'BIzquierda
        '
        Me.BIzquierda.Enabled = False
        Me.BIzquierda.Image = My.Resources.Resources.izquierda10x10
        Me.BIzquierda.Location = New System.Drawing.Point(1, 56)
        Me.BIzquierda.Name = "BIzquierda"
        Me.BIzquierda.Size = New System.Drawing.Size(48, 27)
        Me.BIzquierda.TabIndex = 23
        Me.BIzquierda.UseVisualStyleBackColor = True
        '
        'BBajar
        '
        Me.BBajar.Enabled = False
        Me.BBajar.Image = My.Resources.Resources.abajo10x10
        Me.BBajar.Location = New System.Drawing.Point(24, 84)
        Me.BBajar.Name = "BBajar"
        Me.BBajar.Size = New System.Drawing.Size(48, 27)
        Me.BBajar.TabIndex = 22
        Me.BBajar.UseVisualStyleBackColor = True
        '
        'BSubir
        '
        Me.BSubir.Enabled = False
        Me.BSubir.Image = My.Resources.Resources.arriba10x10
        Me.BSubir.Location = New System.Drawing.Point(24, 28)
        Me.BSubir.Name = "BSubir"
        Me.BSubir.Size = New System.Drawing.Size(48, 27)
        Me.BSubir.TabIndex = 21
        Me.BSubir.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.DimGray
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.LightGray
        Me.Label7.Location = New System.Drawing.Point(137, 627)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Caracter:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.DimGray
        Me.Label6.ForeColor = System.Drawing.Color.LightGray
        Me.Label6.Location = New System.Drawing.Point(540, 465)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Fuente"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.DimGray
        Me.Label3.ForeColor = System.Drawing.Color.LightGray
        Me.Label3.Location = New System.Drawing.Point(747, 521)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Tamaño Fuente"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.LightGray
        Me.Label4.Location = New System.Drawing.Point(540, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(194, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Haga clic sobre el caracter para ampliar"
        '
        'ODigitos1
        '
        Me.ODigitos1.Appearance = System.Windows.Forms.Appearance.Button
        Me.ODigitos1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ODigitos1.Enabled = False
        Me.ODigitos1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.ODigitos1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ODigitos1.Location = New System.Drawing.Point(543, 361)
        Me.ODigitos1.Name = "ODigitos1"
        Me.ODigitos1.Size = New System.Drawing.Size(99, 28)
        Me.ODigitos1.TabIndex = 45
        Me.ODigitos1.Text = "Digitos Clasico"
        Me.ODigitos1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ODigitos1.UseVisualStyleBackColor = False
        '
        'Timer4
        '
        Me.Timer4.Interval = 40
        '
        'ODigitos2
        '
        Me.ODigitos2.Appearance = System.Windows.Forms.Appearance.Button
        Me.ODigitos2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ODigitos2.Enabled = False
        Me.ODigitos2.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.ODigitos2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ODigitos2.Location = New System.Drawing.Point(641, 361)
        Me.ODigitos2.Name = "ODigitos2"
        Me.ODigitos2.Size = New System.Drawing.Size(99, 28)
        Me.ODigitos2.TabIndex = 46
        Me.ODigitos2.Text = "Digitos Moderno"
        Me.ODigitos2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ODigitos2.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1084, 656)
        Me.Controls.Add(Me.ODigitos2)
        Me.Controls.Add(Me.ODigitos1)
        Me.Controls.Add(Me.LabelModo)
        Me.Controls.Add(Me.LabelPosicionY)
        Me.Controls.Add(Me.LabelPosicionX)
        Me.Controls.Add(Me.EliminarMargen)
        Me.Controls.Add(Me.AutoCentradoVertical)
        Me.Controls.Add(Me.AutoCentradoHorizontal)
        Me.Controls.Add(Me.AutoTamaño)
        Me.Controls.Add(Me.LabelCaracter)
        Me.Controls.Add(Me.LabelMCaracter)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.LabelMFuente)
        Me.Controls.Add(Me.NombreFuente)
        Me.Controls.Add(Me.BGenerar)
        Me.Controls.Add(Me.BNuevo)
        Me.Controls.Add(Me.BGuardar)
        Me.Controls.Add(Me.BCargar)
        Me.Controls.Add(Me.BDerecha)
        Me.Controls.Add(Me.BIzquierda)
        Me.Controls.Add(Me.BBajar)
        Me.Controls.Add(Me.BSubir)
        Me.Controls.Add(Me.OMinusculas)
        Me.Controls.Add(Me.OMayusculas)
        Me.Controls.Add(Me.ONumeros)
        Me.Controls.Add(Me.BSiguiente)
        Me.Controls.Add(Me.BAnterior)
        Me.Controls.Add(Me.LabelMHagaClickSobre)
        Me.Controls.Add(Me.CCursiva)
        Me.Controls.Add(Me.CNegrita)
        Me.Controls.Add(Me.LabelMTamañoFuente)
        Me.Controls.Add(Me.LabelMargen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelTamañoFuete)
        Me.Controls.Add(Me.BTamañoFuente)
        Me.Controls.Add(Me.LabelTamañoX)
        Me.Controls.Add(Me.LabelTamañoY)
        Me.Controls.Add(Me.BPosicionInicialY)
        Me.Controls.Add(Me.BPosicionInicialX)
        Me.Controls.Add(Me.BTamañoY)
        Me.Controls.Add(Me.BTamañoX)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "K2FontLCD - Diseño de caracteres para LCD con MSP430 - PribeTra.NET"
        CType(Me.BTamañoX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTamañoY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPosicionInicialX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPosicionInicialY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTamañoFuente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
