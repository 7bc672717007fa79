<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelAnimador
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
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
        Me.TC = New System.Windows.Forms.TabControl()
        Me.TP_Puntos = New System.Windows.Forms.TabPage()
        Me.B_Siguiente = New System.Windows.Forms.Button()
        Me.B_Anterior = New System.Windows.Forms.Button()
        Me.GB_NumPunto = New System.Windows.Forms.GroupBox()
        Me.B_CambiarPunto = New System.Windows.Forms.Button()
        Me.L_Punto_Num = New System.Windows.Forms.Label()
        Me.L_Punto = New System.Windows.Forms.Label()
        Me.GB_SentidosMed = New System.Windows.Forms.GroupBox()
        Me.CB_Z_Neg = New System.Windows.Forms.CheckBox()
        Me.CB_X_Neg = New System.Windows.Forms.CheckBox()
        Me.CB_Y_Neg = New System.Windows.Forms.CheckBox()
        Me.CB_X_Pos = New System.Windows.Forms.CheckBox()
        Me.CB_Z_Pos = New System.Windows.Forms.CheckBox()
        Me.L_SentidoZ = New System.Windows.Forms.Label()
        Me.L_SentidoX = New System.Windows.Forms.Label()
        Me.CB_Y_Pos = New System.Windows.Forms.CheckBox()
        Me.L_SentidoY = New System.Windows.Forms.Label()
        Me.GB_CoordenadasPunto = New System.Windows.Forms.GroupBox()
        Me.L_Punto_Z = New System.Windows.Forms.Label()
        Me.NUD_Punto_Coor_Z = New System.Windows.Forms.NumericUpDown()
        Me.L_Punto_X = New System.Windows.Forms.Label()
        Me.NUD_Punto_Coor_X = New System.Windows.Forms.NumericUpDown()
        Me.L_Punto_Y = New System.Windows.Forms.Label()
        Me.NUD_Punto_Coor_Y = New System.Windows.Forms.NumericUpDown()
        Me.TP_Vis = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.B_VistaYX = New System.Windows.Forms.Button()
        Me.B_VistaZY = New System.Windows.Forms.Button()
        Me.B_VistaZX = New System.Windows.Forms.Button()
        Me.L_Rot_XY = New System.Windows.Forms.Label()
        Me.NUD_RotXY = New System.Windows.Forms.NumericUpDown()
        Me.L_Rot_Z = New System.Windows.Forms.Label()
        Me.NUD_RotZ = New System.Windows.Forms.NumericUpDown()
        Me.GB_CentroCamara = New System.Windows.Forms.GroupBox()
        Me.L_Centro_Z = New System.Windows.Forms.Label()
        Me.NUD_Centro_Z = New System.Windows.Forms.NumericUpDown()
        Me.L_Centro_X = New System.Windows.Forms.Label()
        Me.NUD_Centro_X = New System.Windows.Forms.NumericUpDown()
        Me.L_Centro_Y = New System.Windows.Forms.Label()
        Me.NUD_Centro_Y = New System.Windows.Forms.NumericUpDown()
        Me.GB_EscalaDinamica = New System.Windows.Forms.GroupBox()
        Me.CB_AspectoDinamico = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_DinZ = New System.Windows.Forms.TrackBar()
        Me.TB_DinY = New System.Windows.Forms.TrackBar()
        Me.TB_DinX = New System.Windows.Forms.TrackBar()
        Me.GB_EscalaEstatica = New System.Windows.Forms.GroupBox()
        Me.CB_AspectoEstatico = New System.Windows.Forms.CheckBox()
        Me.L_EscEst_Z = New System.Windows.Forms.Label()
        Me.L_EscEst_X = New System.Windows.Forms.Label()
        Me.L_EscEst_Y = New System.Windows.Forms.Label()
        Me.TB_EstZ = New System.Windows.Forms.TrackBar()
        Me.TB_EstY = New System.Windows.Forms.TrackBar()
        Me.TB_EstX = New System.Windows.Forms.TrackBar()
        Me.TP_Mediciones = New System.Windows.Forms.TabPage()
        Me.LV_Mediciones = New System.Windows.Forms.ListView()
        Me.CH_Medicion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH_Amplitud = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CH_Fase = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.P_FondoMed = New System.Windows.Forms.Panel()
        Me.GB_Medicion = New System.Windows.Forms.GroupBox()
        Me.L_CPM = New System.Windows.Forms.Label()
        Me.L_Fecha = New System.Windows.Forms.Label()
        Me.L_Tit_CPM = New System.Windows.Forms.Label()
        Me.CB_Mediciones = New System.Windows.Forms.ComboBox()
        Me.L_Tit_Fecha = New System.Windows.Forms.Label()
        Me.TC.SuspendLayout()
        Me.TP_Puntos.SuspendLayout()
        Me.GB_NumPunto.SuspendLayout()
        Me.GB_SentidosMed.SuspendLayout()
        Me.GB_CoordenadasPunto.SuspendLayout()
        CType(Me.NUD_Punto_Coor_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Punto_Coor_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Punto_Coor_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_Vis.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NUD_RotXY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_RotZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_CentroCamara.SuspendLayout()
        CType(Me.NUD_Centro_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Centro_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Centro_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_EscalaDinamica.SuspendLayout()
        CType(Me.TB_DinZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_DinY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_DinX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_EscalaEstatica.SuspendLayout()
        CType(Me.TB_EstZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_EstY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_EstX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_Mediciones.SuspendLayout()
        Me.P_FondoMed.SuspendLayout()
        Me.GB_Medicion.SuspendLayout()
        Me.SuspendLayout()
        '
        'TC
        '
        Me.TC.Controls.Add(Me.TP_Mediciones)
        Me.TC.Controls.Add(Me.TP_Puntos)
        Me.TC.Controls.Add(Me.TP_Vis)
        Me.TC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TC.Location = New System.Drawing.Point(0, 0)
        Me.TC.Name = "TC"
        Me.TC.SelectedIndex = 0
        Me.TC.Size = New System.Drawing.Size(226, 560)
        Me.TC.TabIndex = 0
        '
        'TP_Puntos
        '
        Me.TP_Puntos.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TP_Puntos.Controls.Add(Me.B_Siguiente)
        Me.TP_Puntos.Controls.Add(Me.B_Anterior)
        Me.TP_Puntos.Controls.Add(Me.GB_NumPunto)
        Me.TP_Puntos.Controls.Add(Me.GB_CoordenadasPunto)
        Me.TP_Puntos.Controls.Add(Me.GB_SentidosMed)
        Me.TP_Puntos.Location = New System.Drawing.Point(4, 22)
        Me.TP_Puntos.Name = "TP_Puntos"
        Me.TP_Puntos.Size = New System.Drawing.Size(218, 534)
        Me.TP_Puntos.TabIndex = 0
        Me.TP_Puntos.Text = "Punto"
        '
        'B_Siguiente
        '
        Me.B_Siguiente.Location = New System.Drawing.Point(110, 256)
        Me.B_Siguiente.Name = "B_Siguiente"
        Me.B_Siguiente.Size = New System.Drawing.Size(88, 37)
        Me.B_Siguiente.TabIndex = 4
        Me.B_Siguiente.Text = "Punto Siguiente"
        Me.B_Siguiente.UseVisualStyleBackColor = True
        '
        'B_Anterior
        '
        Me.B_Anterior.Location = New System.Drawing.Point(14, 256)
        Me.B_Anterior.Name = "B_Anterior"
        Me.B_Anterior.Size = New System.Drawing.Size(80, 37)
        Me.B_Anterior.TabIndex = 3
        Me.B_Anterior.Text = "Punto Anterior"
        Me.B_Anterior.UseVisualStyleBackColor = True
        '
        'GB_NumPunto
        '
        Me.GB_NumPunto.Controls.Add(Me.B_CambiarPunto)
        Me.GB_NumPunto.Controls.Add(Me.L_Punto_Num)
        Me.GB_NumPunto.Controls.Add(Me.L_Punto)
        Me.GB_NumPunto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB_NumPunto.Location = New System.Drawing.Point(8, 16)
        Me.GB_NumPunto.Name = "GB_NumPunto"
        Me.GB_NumPunto.Size = New System.Drawing.Size(196, 102)
        Me.GB_NumPunto.TabIndex = 0
        Me.GB_NumPunto.TabStop = False
        Me.GB_NumPunto.Text = "Identificación"
        '
        'B_CambiarPunto
        '
        Me.B_CambiarPunto.Location = New System.Drawing.Point(19, 66)
        Me.B_CambiarPunto.Name = "B_CambiarPunto"
        Me.B_CambiarPunto.Size = New System.Drawing.Size(161, 20)
        Me.B_CambiarPunto.TabIndex = 0
        Me.B_CambiarPunto.Text = "Modificar"
        Me.B_CambiarPunto.UseVisualStyleBackColor = True
        '
        'L_Punto_Num
        '
        Me.L_Punto_Num.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Punto_Num.ForeColor = System.Drawing.Color.Black
        Me.L_Punto_Num.Location = New System.Drawing.Point(102, 25)
        Me.L_Punto_Num.Name = "L_Punto_Num"
        Me.L_Punto_Num.Size = New System.Drawing.Size(55, 18)
        Me.L_Punto_Num.TabIndex = 1
        Me.L_Punto_Num.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'L_Punto
        '
        Me.L_Punto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Punto.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Punto.Location = New System.Drawing.Point(24, 25)
        Me.L_Punto.Name = "L_Punto"
        Me.L_Punto.Size = New System.Drawing.Size(72, 18)
        Me.L_Punto.TabIndex = 0
        Me.L_Punto.Text = "Punto"
        Me.L_Punto.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GB_SentidosMed
        '
        Me.GB_SentidosMed.Controls.Add(Me.CB_Z_Neg)
        Me.GB_SentidosMed.Controls.Add(Me.CB_X_Neg)
        Me.GB_SentidosMed.Controls.Add(Me.CB_Y_Neg)
        Me.GB_SentidosMed.Controls.Add(Me.CB_X_Pos)
        Me.GB_SentidosMed.Controls.Add(Me.CB_Z_Pos)
        Me.GB_SentidosMed.Controls.Add(Me.L_SentidoZ)
        Me.GB_SentidosMed.Controls.Add(Me.L_SentidoX)
        Me.GB_SentidosMed.Controls.Add(Me.CB_Y_Pos)
        Me.GB_SentidosMed.Controls.Add(Me.L_SentidoY)
        Me.GB_SentidosMed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB_SentidosMed.Location = New System.Drawing.Point(8, 124)
        Me.GB_SentidosMed.Name = "GB_SentidosMed"
        Me.GB_SentidosMed.Size = New System.Drawing.Size(196, 117)
        Me.GB_SentidosMed.TabIndex = 2
        Me.GB_SentidosMed.TabStop = False
        Me.GB_SentidosMed.Text = "Direcciones de medición"
        '
        'CB_Z_Neg
        '
        Me.CB_Z_Neg.Location = New System.Drawing.Point(142, 80)
        Me.CB_Z_Neg.Name = "CB_Z_Neg"
        Me.CB_Z_Neg.Size = New System.Drawing.Size(48, 16)
        Me.CB_Z_Neg.TabIndex = 8
        Me.CB_Z_Neg.Text = "- Z"
        '
        'CB_X_Neg
        '
        Me.CB_X_Neg.Location = New System.Drawing.Point(142, 28)
        Me.CB_X_Neg.Name = "CB_X_Neg"
        Me.CB_X_Neg.Size = New System.Drawing.Size(40, 16)
        Me.CB_X_Neg.TabIndex = 2
        Me.CB_X_Neg.Text = "- X"
        '
        'CB_Y_Neg
        '
        Me.CB_Y_Neg.Location = New System.Drawing.Point(142, 55)
        Me.CB_Y_Neg.Name = "CB_Y_Neg"
        Me.CB_Y_Neg.Size = New System.Drawing.Size(48, 16)
        Me.CB_Y_Neg.TabIndex = 5
        Me.CB_Y_Neg.Text = "- Y"
        '
        'CB_X_Pos
        '
        Me.CB_X_Pos.Location = New System.Drawing.Point(84, 28)
        Me.CB_X_Pos.Name = "CB_X_Pos"
        Me.CB_X_Pos.Size = New System.Drawing.Size(56, 16)
        Me.CB_X_Pos.TabIndex = 1
        Me.CB_X_Pos.Text = "+ X"
        '
        'CB_Z_Pos
        '
        Me.CB_Z_Pos.Location = New System.Drawing.Point(84, 80)
        Me.CB_Z_Pos.Name = "CB_Z_Pos"
        Me.CB_Z_Pos.Size = New System.Drawing.Size(56, 16)
        Me.CB_Z_Pos.TabIndex = 7
        Me.CB_Z_Pos.Text = "+ Z"
        '
        'L_SentidoZ
        '
        Me.L_SentidoZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_SentidoZ.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_SentidoZ.Location = New System.Drawing.Point(16, 80)
        Me.L_SentidoZ.Name = "L_SentidoZ"
        Me.L_SentidoZ.Size = New System.Drawing.Size(64, 16)
        Me.L_SentidoZ.TabIndex = 6
        Me.L_SentidoZ.Text = "Eje Z"
        '
        'L_SentidoX
        '
        Me.L_SentidoX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_SentidoX.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_SentidoX.Location = New System.Drawing.Point(16, 28)
        Me.L_SentidoX.Name = "L_SentidoX"
        Me.L_SentidoX.Size = New System.Drawing.Size(64, 16)
        Me.L_SentidoX.TabIndex = 0
        Me.L_SentidoX.Text = "Eje X"
        '
        'CB_Y_Pos
        '
        Me.CB_Y_Pos.Location = New System.Drawing.Point(84, 55)
        Me.CB_Y_Pos.Name = "CB_Y_Pos"
        Me.CB_Y_Pos.Size = New System.Drawing.Size(56, 16)
        Me.CB_Y_Pos.TabIndex = 4
        Me.CB_Y_Pos.Text = "+ Y"
        '
        'L_SentidoY
        '
        Me.L_SentidoY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_SentidoY.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_SentidoY.Location = New System.Drawing.Point(16, 55)
        Me.L_SentidoY.Name = "L_SentidoY"
        Me.L_SentidoY.Size = New System.Drawing.Size(64, 16)
        Me.L_SentidoY.TabIndex = 3
        Me.L_SentidoY.Text = "Eje Y"
        '
        'GB_CoordenadasPunto
        '
        Me.GB_CoordenadasPunto.Controls.Add(Me.L_Punto_Z)
        Me.GB_CoordenadasPunto.Controls.Add(Me.NUD_Punto_Coor_Z)
        Me.GB_CoordenadasPunto.Controls.Add(Me.L_Punto_X)
        Me.GB_CoordenadasPunto.Controls.Add(Me.NUD_Punto_Coor_X)
        Me.GB_CoordenadasPunto.Controls.Add(Me.L_Punto_Y)
        Me.GB_CoordenadasPunto.Controls.Add(Me.NUD_Punto_Coor_Y)
        Me.GB_CoordenadasPunto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB_CoordenadasPunto.Location = New System.Drawing.Point(8, 405)
        Me.GB_CoordenadasPunto.Name = "GB_CoordenadasPunto"
        Me.GB_CoordenadasPunto.Size = New System.Drawing.Size(196, 117)
        Me.GB_CoordenadasPunto.TabIndex = 1
        Me.GB_CoordenadasPunto.TabStop = False
        Me.GB_CoordenadasPunto.Text = "Coordenadas"
        Me.GB_CoordenadasPunto.Visible = False
        '
        'L_Punto_Z
        '
        Me.L_Punto_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Punto_Z.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Punto_Z.Location = New System.Drawing.Point(29, 76)
        Me.L_Punto_Z.Name = "L_Punto_Z"
        Me.L_Punto_Z.Size = New System.Drawing.Size(32, 16)
        Me.L_Punto_Z.TabIndex = 4
        Me.L_Punto_Z.Text = "Z"
        '
        'NUD_Punto_Coor_Z
        '
        Me.NUD_Punto_Coor_Z.DecimalPlaces = 2
        Me.NUD_Punto_Coor_Z.Location = New System.Drawing.Point(77, 76)
        Me.NUD_Punto_Coor_Z.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Punto_Coor_Z.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NUD_Punto_Coor_Z.Name = "NUD_Punto_Coor_Z"
        Me.NUD_Punto_Coor_Z.Size = New System.Drawing.Size(103, 20)
        Me.NUD_Punto_Coor_Z.TabIndex = 5
        '
        'L_Punto_X
        '
        Me.L_Punto_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Punto_X.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Punto_X.Location = New System.Drawing.Point(29, 28)
        Me.L_Punto_X.Name = "L_Punto_X"
        Me.L_Punto_X.Size = New System.Drawing.Size(32, 16)
        Me.L_Punto_X.TabIndex = 0
        Me.L_Punto_X.Text = "X"
        '
        'NUD_Punto_Coor_X
        '
        Me.NUD_Punto_Coor_X.DecimalPlaces = 2
        Me.NUD_Punto_Coor_X.Location = New System.Drawing.Point(77, 28)
        Me.NUD_Punto_Coor_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Punto_Coor_X.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NUD_Punto_Coor_X.Name = "NUD_Punto_Coor_X"
        Me.NUD_Punto_Coor_X.Size = New System.Drawing.Size(103, 20)
        Me.NUD_Punto_Coor_X.TabIndex = 1
        '
        'L_Punto_Y
        '
        Me.L_Punto_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Punto_Y.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Punto_Y.Location = New System.Drawing.Point(29, 52)
        Me.L_Punto_Y.Name = "L_Punto_Y"
        Me.L_Punto_Y.Size = New System.Drawing.Size(32, 16)
        Me.L_Punto_Y.TabIndex = 2
        Me.L_Punto_Y.Text = "Y"
        '
        'NUD_Punto_Coor_Y
        '
        Me.NUD_Punto_Coor_Y.DecimalPlaces = 2
        Me.NUD_Punto_Coor_Y.Location = New System.Drawing.Point(77, 52)
        Me.NUD_Punto_Coor_Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Punto_Coor_Y.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NUD_Punto_Coor_Y.Name = "NUD_Punto_Coor_Y"
        Me.NUD_Punto_Coor_Y.Size = New System.Drawing.Size(103, 20)
        Me.NUD_Punto_Coor_Y.TabIndex = 3
        '
        'TP_Vis
        '
        Me.TP_Vis.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TP_Vis.Controls.Add(Me.GroupBox2)
        Me.TP_Vis.Controls.Add(Me.GB_CentroCamara)
        Me.TP_Vis.Controls.Add(Me.GB_EscalaDinamica)
        Me.TP_Vis.Controls.Add(Me.GB_EscalaEstatica)
        Me.TP_Vis.Location = New System.Drawing.Point(4, 22)
        Me.TP_Vis.Name = "TP_Vis"
        Me.TP_Vis.Size = New System.Drawing.Size(218, 534)
        Me.TP_Vis.TabIndex = 1
        Me.TP_Vis.Text = "Visualización"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.B_VistaYX)
        Me.GroupBox2.Controls.Add(Me.B_VistaZY)
        Me.GroupBox2.Controls.Add(Me.B_VistaZX)
        Me.GroupBox2.Controls.Add(Me.L_Rot_XY)
        Me.GroupBox2.Controls.Add(Me.NUD_RotXY)
        Me.GroupBox2.Controls.Add(Me.L_Rot_Z)
        Me.GroupBox2.Controls.Add(Me.NUD_RotZ)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(8, 293)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(195, 128)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Rotación"
        Me.GroupBox2.Visible = False
        '
        'B_VistaYX
        '
        Me.B_VistaYX.Location = New System.Drawing.Point(127, 90)
        Me.B_VistaYX.Name = "B_VistaYX"
        Me.B_VistaYX.Size = New System.Drawing.Size(42, 22)
        Me.B_VistaYX.TabIndex = 6
        Me.B_VistaYX.Text = "YX"
        Me.B_VistaYX.UseVisualStyleBackColor = True
        '
        'B_VistaZY
        '
        Me.B_VistaZY.Location = New System.Drawing.Point(71, 90)
        Me.B_VistaZY.Name = "B_VistaZY"
        Me.B_VistaZY.Size = New System.Drawing.Size(42, 22)
        Me.B_VistaZY.TabIndex = 5
        Me.B_VistaZY.Text = "ZY"
        Me.B_VistaZY.UseVisualStyleBackColor = True
        '
        'B_VistaZX
        '
        Me.B_VistaZX.Location = New System.Drawing.Point(13, 90)
        Me.B_VistaZX.Name = "B_VistaZX"
        Me.B_VistaZX.Size = New System.Drawing.Size(42, 22)
        Me.B_VistaZX.TabIndex = 4
        Me.B_VistaZX.Text = "ZX"
        Me.B_VistaZX.UseVisualStyleBackColor = True
        '
        'L_Rot_XY
        '
        Me.L_Rot_XY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Rot_XY.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Rot_XY.Location = New System.Drawing.Point(8, 24)
        Me.L_Rot_XY.Name = "L_Rot_XY"
        Me.L_Rot_XY.Size = New System.Drawing.Size(64, 16)
        Me.L_Rot_XY.TabIndex = 0
        Me.L_Rot_XY.Text = "Plano XZ"
        '
        'NUD_RotXY
        '
        Me.NUD_RotXY.DecimalPlaces = 2
        Me.NUD_RotXY.Location = New System.Drawing.Point(80, 24)
        Me.NUD_RotXY.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_RotXY.Name = "NUD_RotXY"
        Me.NUD_RotXY.Size = New System.Drawing.Size(88, 20)
        Me.NUD_RotXY.TabIndex = 1
        '
        'L_Rot_Z
        '
        Me.L_Rot_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Rot_Z.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Rot_Z.Location = New System.Drawing.Point(16, 48)
        Me.L_Rot_Z.Name = "L_Rot_Z"
        Me.L_Rot_Z.Size = New System.Drawing.Size(48, 16)
        Me.L_Rot_Z.TabIndex = 2
        Me.L_Rot_Z.Text = "Eje Y"
        '
        'NUD_RotZ
        '
        Me.NUD_RotZ.DecimalPlaces = 2
        Me.NUD_RotZ.Location = New System.Drawing.Point(80, 48)
        Me.NUD_RotZ.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_RotZ.Name = "NUD_RotZ"
        Me.NUD_RotZ.Size = New System.Drawing.Size(88, 20)
        Me.NUD_RotZ.TabIndex = 3
        '
        'GB_CentroCamara
        '
        Me.GB_CentroCamara.Controls.Add(Me.L_Centro_Z)
        Me.GB_CentroCamara.Controls.Add(Me.NUD_Centro_Z)
        Me.GB_CentroCamara.Controls.Add(Me.L_Centro_X)
        Me.GB_CentroCamara.Controls.Add(Me.NUD_Centro_X)
        Me.GB_CentroCamara.Controls.Add(Me.L_Centro_Y)
        Me.GB_CentroCamara.Controls.Add(Me.NUD_Centro_Y)
        Me.GB_CentroCamara.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB_CentroCamara.Location = New System.Drawing.Point(8, 293)
        Me.GB_CentroCamara.Name = "GB_CentroCamara"
        Me.GB_CentroCamara.Size = New System.Drawing.Size(195, 104)
        Me.GB_CentroCamara.TabIndex = 2
        Me.GB_CentroCamara.TabStop = False
        Me.GB_CentroCamara.Text = "Centro de rotación"
        Me.GB_CentroCamara.Visible = False
        '
        'L_Centro_Z
        '
        Me.L_Centro_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Centro_Z.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Centro_Z.Location = New System.Drawing.Point(32, 72)
        Me.L_Centro_Z.Name = "L_Centro_Z"
        Me.L_Centro_Z.Size = New System.Drawing.Size(32, 16)
        Me.L_Centro_Z.TabIndex = 4
        Me.L_Centro_Z.Text = "Z"
        '
        'NUD_Centro_Z
        '
        Me.NUD_Centro_Z.DecimalPlaces = 2
        Me.NUD_Centro_Z.Location = New System.Drawing.Point(80, 72)
        Me.NUD_Centro_Z.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Centro_Z.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NUD_Centro_Z.Name = "NUD_Centro_Z"
        Me.NUD_Centro_Z.Size = New System.Drawing.Size(88, 20)
        Me.NUD_Centro_Z.TabIndex = 5
        '
        'L_Centro_X
        '
        Me.L_Centro_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Centro_X.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Centro_X.Location = New System.Drawing.Point(32, 24)
        Me.L_Centro_X.Name = "L_Centro_X"
        Me.L_Centro_X.Size = New System.Drawing.Size(32, 16)
        Me.L_Centro_X.TabIndex = 0
        Me.L_Centro_X.Text = "X"
        '
        'NUD_Centro_X
        '
        Me.NUD_Centro_X.DecimalPlaces = 2
        Me.NUD_Centro_X.Location = New System.Drawing.Point(80, 24)
        Me.NUD_Centro_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Centro_X.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NUD_Centro_X.Name = "NUD_Centro_X"
        Me.NUD_Centro_X.Size = New System.Drawing.Size(88, 20)
        Me.NUD_Centro_X.TabIndex = 1
        Me.NUD_Centro_X.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'L_Centro_Y
        '
        Me.L_Centro_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Centro_Y.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Centro_Y.Location = New System.Drawing.Point(32, 48)
        Me.L_Centro_Y.Name = "L_Centro_Y"
        Me.L_Centro_Y.Size = New System.Drawing.Size(32, 16)
        Me.L_Centro_Y.TabIndex = 2
        Me.L_Centro_Y.Text = "Y"
        '
        'NUD_Centro_Y
        '
        Me.NUD_Centro_Y.DecimalPlaces = 2
        Me.NUD_Centro_Y.Location = New System.Drawing.Point(80, 48)
        Me.NUD_Centro_Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Centro_Y.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NUD_Centro_Y.Name = "NUD_Centro_Y"
        Me.NUD_Centro_Y.Size = New System.Drawing.Size(88, 20)
        Me.NUD_Centro_Y.TabIndex = 3
        '
        'GB_EscalaDinamica
        '
        Me.GB_EscalaDinamica.Controls.Add(Me.CB_AspectoDinamico)
        Me.GB_EscalaDinamica.Controls.Add(Me.Label1)
        Me.GB_EscalaDinamica.Controls.Add(Me.Label2)
        Me.GB_EscalaDinamica.Controls.Add(Me.Label3)
        Me.GB_EscalaDinamica.Controls.Add(Me.TB_DinZ)
        Me.GB_EscalaDinamica.Controls.Add(Me.TB_DinY)
        Me.GB_EscalaDinamica.Controls.Add(Me.TB_DinX)
        Me.GB_EscalaDinamica.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB_EscalaDinamica.Location = New System.Drawing.Point(8, 149)
        Me.GB_EscalaDinamica.Name = "GB_EscalaDinamica"
        Me.GB_EscalaDinamica.Size = New System.Drawing.Size(195, 140)
        Me.GB_EscalaDinamica.TabIndex = 1
        Me.GB_EscalaDinamica.TabStop = False
        Me.GB_EscalaDinamica.Text = "Zoom dinámico"
        '
        'CB_AspectoDinamico
        '
        Me.CB_AspectoDinamico.AutoSize = True
        Me.CB_AspectoDinamico.Checked = True
        Me.CB_AspectoDinamico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_AspectoDinamico.Location = New System.Drawing.Point(19, 19)
        Me.CB_AspectoDinamico.Name = "CB_AspectoDinamico"
        Me.CB_AspectoDinamico.Size = New System.Drawing.Size(164, 17)
        Me.CB_AspectoDinamico.TabIndex = 0
        Me.CB_AspectoDinamico.Text = "Bloquear relación de aspecto"
        Me.CB_AspectoDinamico.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(131, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Z"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(33, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "X"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(84, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Y"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_DinZ
        '
        Me.TB_DinZ.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_DinZ.Location = New System.Drawing.Point(127, 55)
        Me.TB_DinZ.Maximum = 100
        Me.TB_DinZ.Name = "TB_DinZ"
        Me.TB_DinZ.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_DinZ.Size = New System.Drawing.Size(45, 82)
        Me.TB_DinZ.TabIndex = 6
        Me.TB_DinZ.TickFrequency = 10
        Me.TB_DinZ.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_DinY
        '
        Me.TB_DinY.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_DinY.Location = New System.Drawing.Point(78, 55)
        Me.TB_DinY.Maximum = 100
        Me.TB_DinY.Name = "TB_DinY"
        Me.TB_DinY.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_DinY.Size = New System.Drawing.Size(45, 82)
        Me.TB_DinY.TabIndex = 4
        Me.TB_DinY.TickFrequency = 10
        Me.TB_DinY.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_DinX
        '
        Me.TB_DinX.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_DinX.Location = New System.Drawing.Point(29, 55)
        Me.TB_DinX.Maximum = 100
        Me.TB_DinX.Name = "TB_DinX"
        Me.TB_DinX.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_DinX.Size = New System.Drawing.Size(45, 82)
        Me.TB_DinX.TabIndex = 2
        Me.TB_DinX.TickFrequency = 10
        Me.TB_DinX.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'GB_EscalaEstatica
        '
        Me.GB_EscalaEstatica.Controls.Add(Me.CB_AspectoEstatico)
        Me.GB_EscalaEstatica.Controls.Add(Me.L_EscEst_Z)
        Me.GB_EscalaEstatica.Controls.Add(Me.L_EscEst_X)
        Me.GB_EscalaEstatica.Controls.Add(Me.L_EscEst_Y)
        Me.GB_EscalaEstatica.Controls.Add(Me.TB_EstZ)
        Me.GB_EscalaEstatica.Controls.Add(Me.TB_EstY)
        Me.GB_EscalaEstatica.Controls.Add(Me.TB_EstX)
        Me.GB_EscalaEstatica.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB_EscalaEstatica.Location = New System.Drawing.Point(8, 3)
        Me.GB_EscalaEstatica.Name = "GB_EscalaEstatica"
        Me.GB_EscalaEstatica.Size = New System.Drawing.Size(195, 140)
        Me.GB_EscalaEstatica.TabIndex = 0
        Me.GB_EscalaEstatica.TabStop = False
        Me.GB_EscalaEstatica.Text = "Zoom estático"
        '
        'CB_AspectoEstatico
        '
        Me.CB_AspectoEstatico.AutoSize = True
        Me.CB_AspectoEstatico.Checked = True
        Me.CB_AspectoEstatico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_AspectoEstatico.Location = New System.Drawing.Point(19, 19)
        Me.CB_AspectoEstatico.Name = "CB_AspectoEstatico"
        Me.CB_AspectoEstatico.Size = New System.Drawing.Size(164, 17)
        Me.CB_AspectoEstatico.TabIndex = 0
        Me.CB_AspectoEstatico.Text = "Bloquear relación de aspecto"
        Me.CB_AspectoEstatico.UseVisualStyleBackColor = True
        '
        'L_EscEst_Z
        '
        Me.L_EscEst_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_EscEst_Z.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_EscEst_Z.Location = New System.Drawing.Point(131, 42)
        Me.L_EscEst_Z.Name = "L_EscEst_Z"
        Me.L_EscEst_Z.Size = New System.Drawing.Size(32, 16)
        Me.L_EscEst_Z.TabIndex = 5
        Me.L_EscEst_Z.Text = "Z"
        Me.L_EscEst_Z.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_EscEst_X
        '
        Me.L_EscEst_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_EscEst_X.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_EscEst_X.Location = New System.Drawing.Point(33, 42)
        Me.L_EscEst_X.Name = "L_EscEst_X"
        Me.L_EscEst_X.Size = New System.Drawing.Size(32, 16)
        Me.L_EscEst_X.TabIndex = 1
        Me.L_EscEst_X.Text = "X"
        Me.L_EscEst_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_EscEst_Y
        '
        Me.L_EscEst_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_EscEst_Y.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_EscEst_Y.Location = New System.Drawing.Point(84, 42)
        Me.L_EscEst_Y.Name = "L_EscEst_Y"
        Me.L_EscEst_Y.Size = New System.Drawing.Size(32, 16)
        Me.L_EscEst_Y.TabIndex = 3
        Me.L_EscEst_Y.Text = "Y"
        Me.L_EscEst_Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_EstZ
        '
        Me.TB_EstZ.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_EstZ.Location = New System.Drawing.Point(127, 55)
        Me.TB_EstZ.Maximum = 100
        Me.TB_EstZ.Name = "TB_EstZ"
        Me.TB_EstZ.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_EstZ.Size = New System.Drawing.Size(45, 82)
        Me.TB_EstZ.TabIndex = 6
        Me.TB_EstZ.TickFrequency = 10
        Me.TB_EstZ.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_EstY
        '
        Me.TB_EstY.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_EstY.Location = New System.Drawing.Point(78, 55)
        Me.TB_EstY.Maximum = 100
        Me.TB_EstY.Name = "TB_EstY"
        Me.TB_EstY.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_EstY.Size = New System.Drawing.Size(45, 82)
        Me.TB_EstY.TabIndex = 4
        Me.TB_EstY.TickFrequency = 10
        Me.TB_EstY.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_EstX
        '
        Me.TB_EstX.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_EstX.Location = New System.Drawing.Point(29, 55)
        Me.TB_EstX.Maximum = 100
        Me.TB_EstX.Name = "TB_EstX"
        Me.TB_EstX.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_EstX.Size = New System.Drawing.Size(45, 82)
        Me.TB_EstX.TabIndex = 2
        Me.TB_EstX.TickFrequency = 10
        Me.TB_EstX.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TP_Mediciones
        '
        Me.TP_Mediciones.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TP_Mediciones.Controls.Add(Me.LV_Mediciones)
        Me.TP_Mediciones.Controls.Add(Me.P_FondoMed)
        Me.TP_Mediciones.Location = New System.Drawing.Point(4, 22)
        Me.TP_Mediciones.Name = "TP_Mediciones"
        Me.TP_Mediciones.Size = New System.Drawing.Size(218, 534)
        Me.TP_Mediciones.TabIndex = 3
        Me.TP_Mediciones.Text = "Mediciones"
        '
        'LV_Mediciones
        '
        Me.LV_Mediciones.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH_Medicion, Me.CH_Amplitud, Me.CH_Fase})
        Me.LV_Mediciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LV_Mediciones.FullRowSelect = True
        Me.LV_Mediciones.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_Mediciones.Location = New System.Drawing.Point(0, 125)
        Me.LV_Mediciones.MultiSelect = False
        Me.LV_Mediciones.Name = "LV_Mediciones"
        Me.LV_Mediciones.Size = New System.Drawing.Size(218, 409)
        Me.LV_Mediciones.TabIndex = 0
        Me.LV_Mediciones.UseCompatibleStateImageBehavior = False
        Me.LV_Mediciones.View = System.Windows.Forms.View.Details
        '
        'CH_Medicion
        '
        Me.CH_Medicion.Text = "Medición"
        '
        'CH_Amplitud
        '
        Me.CH_Amplitud.Text = "Amp [mils]"
        Me.CH_Amplitud.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CH_Amplitud.Width = 70
        '
        'CH_Fase
        '
        Me.CH_Fase.Text = "Fase [°]"
        Me.CH_Fase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'P_FondoMed
        '
        Me.P_FondoMed.Controls.Add(Me.GB_Medicion)
        Me.P_FondoMed.Dock = System.Windows.Forms.DockStyle.Top
        Me.P_FondoMed.Location = New System.Drawing.Point(0, 0)
        Me.P_FondoMed.Name = "P_FondoMed"
        Me.P_FondoMed.Size = New System.Drawing.Size(218, 125)
        Me.P_FondoMed.TabIndex = 0
        '
        'GB_Medicion
        '
        Me.GB_Medicion.Controls.Add(Me.L_CPM)
        Me.GB_Medicion.Controls.Add(Me.L_Fecha)
        Me.GB_Medicion.Controls.Add(Me.L_Tit_CPM)
        Me.GB_Medicion.Controls.Add(Me.CB_Mediciones)
        Me.GB_Medicion.Controls.Add(Me.L_Tit_Fecha)
        Me.GB_Medicion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB_Medicion.Location = New System.Drawing.Point(6, 3)
        Me.GB_Medicion.Name = "GB_Medicion"
        Me.GB_Medicion.Size = New System.Drawing.Size(205, 111)
        Me.GB_Medicion.TabIndex = 0
        Me.GB_Medicion.TabStop = False
        Me.GB_Medicion.Text = "Datos de medición"
        '
        'L_CPM
        '
        Me.L_CPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CPM.ForeColor = System.Drawing.Color.Black
        Me.L_CPM.Location = New System.Drawing.Point(52, 84)
        Me.L_CPM.Name = "L_CPM"
        Me.L_CPM.Size = New System.Drawing.Size(96, 16)
        Me.L_CPM.TabIndex = 4
        '
        'L_Fecha
        '
        Me.L_Fecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Fecha.ForeColor = System.Drawing.Color.Black
        Me.L_Fecha.Location = New System.Drawing.Point(52, 54)
        Me.L_Fecha.Name = "L_Fecha"
        Me.L_Fecha.Size = New System.Drawing.Size(143, 16)
        Me.L_Fecha.TabIndex = 2
        '
        'L_Tit_CPM
        '
        Me.L_Tit_CPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Tit_CPM.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Tit_CPM.Location = New System.Drawing.Point(3, 84)
        Me.L_Tit_CPM.Name = "L_Tit_CPM"
        Me.L_Tit_CPM.Size = New System.Drawing.Size(56, 16)
        Me.L_Tit_CPM.TabIndex = 3
        Me.L_Tit_CPM.Text = "Frec.   :"
        '
        'CB_Mediciones
        '
        Me.CB_Mediciones.DisplayMember = "Nombre"
        Me.CB_Mediciones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Mediciones.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CB_Mediciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Mediciones.Location = New System.Drawing.Point(6, 21)
        Me.CB_Mediciones.MaxDropDownItems = 20
        Me.CB_Mediciones.Name = "CB_Mediciones"
        Me.CB_Mediciones.Size = New System.Drawing.Size(189, 24)
        Me.CB_Mediciones.TabIndex = 0
        '
        'L_Tit_Fecha
        '
        Me.L_Tit_Fecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Tit_Fecha.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Tit_Fecha.Location = New System.Drawing.Point(3, 54)
        Me.L_Tit_Fecha.Name = "L_Tit_Fecha"
        Me.L_Tit_Fecha.Size = New System.Drawing.Size(56, 16)
        Me.L_Tit_Fecha.TabIndex = 1
        Me.L_Tit_Fecha.Text = "Fecha :"
        '
        'PanelAnimador
        '
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.TC)
        Me.Name = "PanelAnimador"
        Me.Size = New System.Drawing.Size(226, 560)
        Me.TC.ResumeLayout(False)
        Me.TP_Puntos.ResumeLayout(False)
        Me.GB_NumPunto.ResumeLayout(False)
        Me.GB_SentidosMed.ResumeLayout(False)
        Me.GB_CoordenadasPunto.ResumeLayout(False)
        CType(Me.NUD_Punto_Coor_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Punto_Coor_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Punto_Coor_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_Vis.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.NUD_RotXY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_RotZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_CentroCamara.ResumeLayout(False)
        CType(Me.NUD_Centro_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Centro_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Centro_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_EscalaDinamica.ResumeLayout(False)
        Me.GB_EscalaDinamica.PerformLayout()
        CType(Me.TB_DinZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_DinY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_DinX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_EscalaEstatica.ResumeLayout(False)
        Me.GB_EscalaEstatica.PerformLayout()
        CType(Me.TB_EstZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_EstY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_EstX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_Mediciones.ResumeLayout(False)
        Me.P_FondoMed.ResumeLayout(False)
        Me.GB_Medicion.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents TC As System.Windows.Forms.TabControl
    Private WithEvents TP_Puntos As System.Windows.Forms.TabPage
    Private WithEvents TP_Mediciones As System.Windows.Forms.TabPage
    Private WithEvents NUD_Punto_Coor_Z As System.Windows.Forms.NumericUpDown
    Private WithEvents L_Punto_Z As System.Windows.Forms.Label
    Private WithEvents NUD_Punto_Coor_Y As System.Windows.Forms.NumericUpDown
    Private WithEvents L_Punto_Y As System.Windows.Forms.Label
    Private WithEvents NUD_Punto_Coor_X As System.Windows.Forms.NumericUpDown
    Private WithEvents L_Punto_X As System.Windows.Forms.Label
    Private WithEvents GB_CoordenadasPunto As System.Windows.Forms.GroupBox
    Private WithEvents L_SentidoX As System.Windows.Forms.Label
    Private WithEvents CB_X_Pos As System.Windows.Forms.CheckBox
    Private WithEvents CB_X_Neg As System.Windows.Forms.CheckBox
    Private WithEvents GB_SentidosMed As System.Windows.Forms.GroupBox
    Private WithEvents L_SentidoY As System.Windows.Forms.Label
    Private WithEvents L_SentidoZ As System.Windows.Forms.Label
    Private WithEvents CB_Y_Neg As System.Windows.Forms.CheckBox
    Private WithEvents CB_Y_Pos As System.Windows.Forms.CheckBox
    Private WithEvents CB_Z_Neg As System.Windows.Forms.CheckBox
    Private WithEvents CB_Z_Pos As System.Windows.Forms.CheckBox
    Private WithEvents TP_Vis As System.Windows.Forms.TabPage
    Private WithEvents GB_EscalaEstatica As System.Windows.Forms.GroupBox
    Private WithEvents GB_CentroCamara As System.Windows.Forms.GroupBox
    Private WithEvents L_EscEst_Z As System.Windows.Forms.Label
    Private WithEvents L_EscEst_X As System.Windows.Forms.Label
    Private WithEvents L_EscEst_Y As System.Windows.Forms.Label
    Private WithEvents L_Centro_Z As System.Windows.Forms.Label
    Private WithEvents L_Centro_X As System.Windows.Forms.Label
    Private WithEvents NUD_Centro_X As System.Windows.Forms.NumericUpDown
    Private WithEvents L_Centro_Y As System.Windows.Forms.Label
    Private WithEvents NUD_Centro_Y As System.Windows.Forms.NumericUpDown
    Private WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents L_Rot_XY As System.Windows.Forms.Label
    Private WithEvents NUD_RotXY As System.Windows.Forms.NumericUpDown
    Private WithEvents L_Rot_Z As System.Windows.Forms.Label
    Private WithEvents NUD_RotZ As System.Windows.Forms.NumericUpDown
    Friend WithEvents B_VistaYX As System.Windows.Forms.Button
    Friend WithEvents B_VistaZY As System.Windows.Forms.Button
    Friend WithEvents B_VistaZX As System.Windows.Forms.Button
    Private WithEvents B_CambiarPunto As System.Windows.Forms.Button
    Private WithEvents L_Punto As System.Windows.Forms.Label
    Private WithEvents L_Punto_Num As System.Windows.Forms.Label
    Private WithEvents GB_NumPunto As System.Windows.Forms.GroupBox
    Friend WithEvents B_Siguiente As System.Windows.Forms.Button
    Friend WithEvents B_Anterior As System.Windows.Forms.Button
    Friend WithEvents LV_Mediciones As System.Windows.Forms.ListView
    Private WithEvents CH_Medicion As System.Windows.Forms.ColumnHeader
    Private WithEvents CH_Amplitud As System.Windows.Forms.ColumnHeader
    Private WithEvents CH_Fase As System.Windows.Forms.ColumnHeader
    Private WithEvents GB_Medicion As System.Windows.Forms.GroupBox
    Friend WithEvents CB_Mediciones As System.Windows.Forms.ComboBox
    Private WithEvents L_Fecha As System.Windows.Forms.Label
    Private WithEvents L_CPM As System.Windows.Forms.Label
    Private WithEvents L_Tit_Fecha As System.Windows.Forms.Label
    Private WithEvents L_Tit_CPM As System.Windows.Forms.Label
    Friend WithEvents P_FondoMed As System.Windows.Forms.Panel
    Private WithEvents TB_EstX As System.Windows.Forms.TrackBar
    Private WithEvents TB_EstZ As System.Windows.Forms.TrackBar
    Private WithEvents TB_EstY As System.Windows.Forms.TrackBar
    Private WithEvents CB_AspectoEstatico As System.Windows.Forms.CheckBox
    Private WithEvents GB_EscalaDinamica As System.Windows.Forms.GroupBox
    Private WithEvents CB_AspectoDinamico As System.Windows.Forms.CheckBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents TB_DinZ As System.Windows.Forms.TrackBar
    Friend WithEvents TB_DinY As System.Windows.Forms.TrackBar
    Private WithEvents TB_DinX As System.Windows.Forms.TrackBar
    Private WithEvents NUD_Centro_Z As System.Windows.Forms.NumericUpDown
End Class
