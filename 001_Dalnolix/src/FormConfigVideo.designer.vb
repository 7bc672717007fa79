<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfigVideo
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

    Private WithEvents B_Aceptar As System.Windows.Forms.Button
    Private WithEvents B_Cancelar As System.Windows.Forms.Button
    Private WithEvents RB_Sup_YX As System.Windows.Forms.RadioButton
    Private WithEvents RB_Sup_ZY As System.Windows.Forms.RadioButton
    Private WithEvents CB_Superior As System.Windows.Forms.CheckBox
    Private WithEvents GB_Vistas As System.Windows.Forms.GroupBox
    Private WithEvents RB_Sup_Img As System.Windows.Forms.RadioButton
    Private WithEvents CB_Inferior As System.Windows.Forms.CheckBox
    Private WithEvents RB_Inf_ZX As System.Windows.Forms.RadioButton
    Private WithEvents RB_Inf_Img As System.Windows.Forms.RadioButton
    Private WithEvents RB_Inf_YX As System.Windows.Forms.RadioButton
    Private WithEvents RB_Inf_ZY As System.Windows.Forms.RadioButton
    Private WithEvents CB_Medio As System.Windows.Forms.CheckBox
    Private WithEvents RB_Med_ZX As System.Windows.Forms.RadioButton
    Private WithEvents RB_Med_Img As System.Windows.Forms.RadioButton
    Private WithEvents RB_Med_YX As System.Windows.Forms.RadioButton
    Private WithEvents RB_Med_ZY As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents GB_Tamaño As System.Windows.Forms.GroupBox
    Private WithEvents RB_1024x768 As System.Windows.Forms.RadioButton
    Private WithEvents RB_800x600 As System.Windows.Forms.RadioButton
    Private WithEvents RB_640x480 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents P_Actual As System.Windows.Forms.Panel
    Friend WithEvents P_Inferior As System.Windows.Forms.Panel
    Friend WithEvents P_Intermedio As System.Windows.Forms.Panel
    Friend WithEvents P_Superior As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents RB_Sup_ZX As System.Windows.Forms.RadioButton


    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConfigVideo))
        Me.B_Aceptar = New System.Windows.Forms.Button
        Me.B_Cancelar = New System.Windows.Forms.Button
        Me.RB_Sup_ZX = New System.Windows.Forms.RadioButton
        Me.RB_Sup_Img = New System.Windows.Forms.RadioButton
        Me.RB_Sup_YX = New System.Windows.Forms.RadioButton
        Me.RB_Sup_ZY = New System.Windows.Forms.RadioButton
        Me.CB_Superior = New System.Windows.Forms.CheckBox
        Me.GB_Vistas = New System.Windows.Forms.GroupBox
        Me.P_Actual = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.CB_Inferior = New System.Windows.Forms.CheckBox
        Me.CB_Medio = New System.Windows.Forms.CheckBox
        Me.P_Inferior = New System.Windows.Forms.Panel
        Me.RB_Inf_ZX = New System.Windows.Forms.RadioButton
        Me.RB_Inf_Img = New System.Windows.Forms.RadioButton
        Me.RB_Inf_ZY = New System.Windows.Forms.RadioButton
        Me.RB_Inf_YX = New System.Windows.Forms.RadioButton
        Me.P_Intermedio = New System.Windows.Forms.Panel
        Me.RB_Med_ZX = New System.Windows.Forms.RadioButton
        Me.RB_Med_Img = New System.Windows.Forms.RadioButton
        Me.RB_Med_ZY = New System.Windows.Forms.RadioButton
        Me.RB_Med_YX = New System.Windows.Forms.RadioButton
        Me.P_Superior = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.GB_Tamaño = New System.Windows.Forms.GroupBox
        Me.RB_1024x768 = New System.Windows.Forms.RadioButton
        Me.RB_800x600 = New System.Windows.Forms.RadioButton
        Me.RB_640x480 = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.GB_Vistas.SuspendLayout()
        Me.P_Actual.SuspendLayout()
        Me.P_Inferior.SuspendLayout()
        Me.P_Intermedio.SuspendLayout()
        Me.P_Superior.SuspendLayout()
        Me.GB_Tamaño.SuspendLayout()
        Me.SuspendLayout()
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(123, 414)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(129, 35)
        Me.B_Aceptar.TabIndex = 1
        Me.B_Aceptar.Text = "Aceptar"
        '
        'B_Cancelar
        '
        Me.B_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.B_Cancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Cancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Cancelar.Location = New System.Drawing.Point(371, 414)
        Me.B_Cancelar.Name = "B_Cancelar"
        Me.B_Cancelar.Size = New System.Drawing.Size(129, 35)
        Me.B_Cancelar.TabIndex = 2
        Me.B_Cancelar.Text = "Cancelar"
        '
        'RB_Sup_ZX
        '
        Me.RB_Sup_ZX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Sup_ZX.AutoSize = True
        Me.RB_Sup_ZX.Checked = True
        Me.RB_Sup_ZX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Sup_ZX.Location = New System.Drawing.Point(13, 35)
        Me.RB_Sup_ZX.Name = "RB_Sup_ZX"
        Me.RB_Sup_ZX.Size = New System.Drawing.Size(42, 20)
        Me.RB_Sup_ZX.TabIndex = 1
        Me.RB_Sup_ZX.TabStop = True
        Me.RB_Sup_ZX.Text = "ZX"
        Me.RB_Sup_ZX.UseVisualStyleBackColor = True
        '
        'RB_Sup_Img
        '
        Me.RB_Sup_Img.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Sup_Img.AutoSize = True
        Me.RB_Sup_Img.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Sup_Img.Location = New System.Drawing.Point(127, 62)
        Me.RB_Sup_Img.Name = "RB_Sup_Img"
        Me.RB_Sup_Img.Size = New System.Drawing.Size(129, 20)
        Me.RB_Sup_Img.TabIndex = 3
        Me.RB_Sup_Img.Text = "Vista con Imagen"
        Me.RB_Sup_Img.UseVisualStyleBackColor = True
        '
        'RB_Sup_YX
        '
        Me.RB_Sup_YX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Sup_YX.AutoSize = True
        Me.RB_Sup_YX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Sup_YX.Location = New System.Drawing.Point(127, 35)
        Me.RB_Sup_YX.Name = "RB_Sup_YX"
        Me.RB_Sup_YX.Size = New System.Drawing.Size(43, 20)
        Me.RB_Sup_YX.TabIndex = 3
        Me.RB_Sup_YX.Text = "YX"
        Me.RB_Sup_YX.UseVisualStyleBackColor = True
        '
        'RB_Sup_ZY
        '
        Me.RB_Sup_ZY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Sup_ZY.AutoSize = True
        Me.RB_Sup_ZY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Sup_ZY.Location = New System.Drawing.Point(13, 61)
        Me.RB_Sup_ZY.Name = "RB_Sup_ZY"
        Me.RB_Sup_ZY.Size = New System.Drawing.Size(43, 20)
        Me.RB_Sup_ZY.TabIndex = 2
        Me.RB_Sup_ZY.Text = "ZY"
        Me.RB_Sup_ZY.UseVisualStyleBackColor = True
        '
        'CB_Superior
        '
        Me.CB_Superior.AutoSize = True
        Me.CB_Superior.BackColor = System.Drawing.SystemColors.Control
        Me.CB_Superior.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Superior.Location = New System.Drawing.Point(305, 26)
        Me.CB_Superior.Name = "CB_Superior"
        Me.CB_Superior.Size = New System.Drawing.Size(141, 20)
        Me.CB_Superior.TabIndex = 0
        Me.CB_Superior.Text = "Recuadro Superior"
        Me.CB_Superior.UseVisualStyleBackColor = False
        '
        'GB_Vistas
        '
        Me.GB_Vistas.Controls.Add(Me.CB_Superior)
        Me.GB_Vistas.Controls.Add(Me.P_Actual)
        Me.GB_Vistas.Controls.Add(Me.CB_Inferior)
        Me.GB_Vistas.Controls.Add(Me.CB_Medio)
        Me.GB_Vistas.Controls.Add(Me.P_Inferior)
        Me.GB_Vistas.Controls.Add(Me.P_Intermedio)
        Me.GB_Vistas.Controls.Add(Me.P_Superior)
        Me.GB_Vistas.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB_Vistas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_Vistas.Location = New System.Drawing.Point(5, 12)
        Me.GB_Vistas.Name = "GB_Vistas"
        Me.GB_Vistas.Size = New System.Drawing.Size(575, 296)
        Me.GB_Vistas.TabIndex = 0
        Me.GB_Vistas.TabStop = False
        Me.GB_Vistas.Text = "Recuadros"
        '
        'P_Actual
        '
        Me.P_Actual.BackColor = System.Drawing.Color.White
        Me.P_Actual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_Actual.Controls.Add(Me.Label1)
        Me.P_Actual.Location = New System.Drawing.Point(9, 22)
        Me.P_Actual.Name = "P_Actual"
        Me.P_Actual.Size = New System.Drawing.Size(275, 259)
        Me.P_Actual.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(79, 121)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Orientacion Actual"
        '
        'CB_Inferior
        '
        Me.CB_Inferior.AutoSize = True
        Me.CB_Inferior.BackColor = System.Drawing.SystemColors.Control
        Me.CB_Inferior.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Inferior.Location = New System.Drawing.Point(305, 198)
        Me.CB_Inferior.Name = "CB_Inferior"
        Me.CB_Inferior.Size = New System.Drawing.Size(130, 20)
        Me.CB_Inferior.TabIndex = 0
        Me.CB_Inferior.Text = "Recuadro Inferior"
        Me.CB_Inferior.UseVisualStyleBackColor = False
        '
        'CB_Medio
        '
        Me.CB_Medio.AutoSize = True
        Me.CB_Medio.BackColor = System.Drawing.SystemColors.Control
        Me.CB_Medio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Medio.Location = New System.Drawing.Point(305, 112)
        Me.CB_Medio.Name = "CB_Medio"
        Me.CB_Medio.Size = New System.Drawing.Size(128, 20)
        Me.CB_Medio.TabIndex = 0
        Me.CB_Medio.Text = "Recuadro Medio"
        Me.CB_Medio.UseVisualStyleBackColor = False
        '
        'P_Inferior
        '
        Me.P_Inferior.BackColor = System.Drawing.SystemColors.Control
        Me.P_Inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_Inferior.Controls.Add(Me.RB_Inf_ZX)
        Me.P_Inferior.Controls.Add(Me.RB_Inf_Img)
        Me.P_Inferior.Controls.Add(Me.RB_Inf_ZY)
        Me.P_Inferior.Controls.Add(Me.RB_Inf_YX)
        Me.P_Inferior.Enabled = False
        Me.P_Inferior.Location = New System.Drawing.Point(283, 194)
        Me.P_Inferior.Name = "P_Inferior"
        Me.P_Inferior.Size = New System.Drawing.Size(275, 87)
        Me.P_Inferior.TabIndex = 2
        '
        'RB_Inf_ZX
        '
        Me.RB_Inf_ZX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Inf_ZX.AutoSize = True
        Me.RB_Inf_ZX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Inf_ZX.Location = New System.Drawing.Point(10, 35)
        Me.RB_Inf_ZX.Name = "RB_Inf_ZX"
        Me.RB_Inf_ZX.Size = New System.Drawing.Size(42, 20)
        Me.RB_Inf_ZX.TabIndex = 1
        Me.RB_Inf_ZX.Text = "ZX"
        Me.RB_Inf_ZX.UseVisualStyleBackColor = True
        '
        'RB_Inf_Img
        '
        Me.RB_Inf_Img.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Inf_Img.AutoSize = True
        Me.RB_Inf_Img.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Inf_Img.Location = New System.Drawing.Point(124, 62)
        Me.RB_Inf_Img.Name = "RB_Inf_Img"
        Me.RB_Inf_Img.Size = New System.Drawing.Size(129, 20)
        Me.RB_Inf_Img.TabIndex = 3
        Me.RB_Inf_Img.Text = "Vista con Imagen"
        Me.RB_Inf_Img.UseVisualStyleBackColor = True
        '
        'RB_Inf_ZY
        '
        Me.RB_Inf_ZY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Inf_ZY.AutoSize = True
        Me.RB_Inf_ZY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Inf_ZY.Location = New System.Drawing.Point(10, 61)
        Me.RB_Inf_ZY.Name = "RB_Inf_ZY"
        Me.RB_Inf_ZY.Size = New System.Drawing.Size(43, 20)
        Me.RB_Inf_ZY.TabIndex = 2
        Me.RB_Inf_ZY.Text = "ZY"
        Me.RB_Inf_ZY.UseVisualStyleBackColor = True
        '
        'RB_Inf_YX
        '
        Me.RB_Inf_YX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Inf_YX.AutoSize = True
        Me.RB_Inf_YX.Checked = True
        Me.RB_Inf_YX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Inf_YX.Location = New System.Drawing.Point(124, 35)
        Me.RB_Inf_YX.Name = "RB_Inf_YX"
        Me.RB_Inf_YX.Size = New System.Drawing.Size(43, 20)
        Me.RB_Inf_YX.TabIndex = 3
        Me.RB_Inf_YX.TabStop = True
        Me.RB_Inf_YX.Text = "YX"
        Me.RB_Inf_YX.UseVisualStyleBackColor = True
        '
        'P_Intermedio
        '
        Me.P_Intermedio.BackColor = System.Drawing.SystemColors.Control
        Me.P_Intermedio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_Intermedio.Controls.Add(Me.RB_Med_ZX)
        Me.P_Intermedio.Controls.Add(Me.RB_Med_Img)
        Me.P_Intermedio.Controls.Add(Me.RB_Med_ZY)
        Me.P_Intermedio.Controls.Add(Me.RB_Med_YX)
        Me.P_Intermedio.Enabled = False
        Me.P_Intermedio.Location = New System.Drawing.Point(283, 108)
        Me.P_Intermedio.Name = "P_Intermedio"
        Me.P_Intermedio.Size = New System.Drawing.Size(275, 87)
        Me.P_Intermedio.TabIndex = 2
        '
        'RB_Med_ZX
        '
        Me.RB_Med_ZX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Med_ZX.AutoSize = True
        Me.RB_Med_ZX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Med_ZX.Location = New System.Drawing.Point(12, 35)
        Me.RB_Med_ZX.Name = "RB_Med_ZX"
        Me.RB_Med_ZX.Size = New System.Drawing.Size(42, 20)
        Me.RB_Med_ZX.TabIndex = 1
        Me.RB_Med_ZX.Text = "ZX"
        Me.RB_Med_ZX.UseVisualStyleBackColor = True
        '
        'RB_Med_Img
        '
        Me.RB_Med_Img.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Med_Img.AutoSize = True
        Me.RB_Med_Img.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Med_Img.Location = New System.Drawing.Point(126, 62)
        Me.RB_Med_Img.Name = "RB_Med_Img"
        Me.RB_Med_Img.Size = New System.Drawing.Size(129, 20)
        Me.RB_Med_Img.TabIndex = 3
        Me.RB_Med_Img.Text = "Vista con Imagen"
        Me.RB_Med_Img.UseVisualStyleBackColor = True
        '
        'RB_Med_ZY
        '
        Me.RB_Med_ZY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Med_ZY.AutoSize = True
        Me.RB_Med_ZY.Checked = True
        Me.RB_Med_ZY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Med_ZY.Location = New System.Drawing.Point(12, 61)
        Me.RB_Med_ZY.Name = "RB_Med_ZY"
        Me.RB_Med_ZY.Size = New System.Drawing.Size(43, 20)
        Me.RB_Med_ZY.TabIndex = 2
        Me.RB_Med_ZY.TabStop = True
        Me.RB_Med_ZY.Text = "ZY"
        Me.RB_Med_ZY.UseVisualStyleBackColor = True
        '
        'RB_Med_YX
        '
        Me.RB_Med_YX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RB_Med_YX.AutoSize = True
        Me.RB_Med_YX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Med_YX.Location = New System.Drawing.Point(126, 35)
        Me.RB_Med_YX.Name = "RB_Med_YX"
        Me.RB_Med_YX.Size = New System.Drawing.Size(43, 20)
        Me.RB_Med_YX.TabIndex = 3
        Me.RB_Med_YX.Text = "YX"
        Me.RB_Med_YX.UseVisualStyleBackColor = True
        '
        'P_Superior
        '
        Me.P_Superior.BackColor = System.Drawing.SystemColors.Control
        Me.P_Superior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_Superior.Controls.Add(Me.RB_Sup_ZX)
        Me.P_Superior.Controls.Add(Me.RB_Sup_Img)
        Me.P_Superior.Controls.Add(Me.Label3)
        Me.P_Superior.Controls.Add(Me.RB_Sup_YX)
        Me.P_Superior.Controls.Add(Me.RB_Sup_ZY)
        Me.P_Superior.Enabled = False
        Me.P_Superior.Location = New System.Drawing.Point(283, 22)
        Me.P_Superior.Name = "P_Superior"
        Me.P_Superior.Size = New System.Drawing.Size(275, 87)
        Me.P_Superior.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(95, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Vista Actual"
        '
        'GB_Tamaño
        '
        Me.GB_Tamaño.BackColor = System.Drawing.SystemColors.Control
        Me.GB_Tamaño.Controls.Add(Me.RB_1024x768)
        Me.GB_Tamaño.Controls.Add(Me.RB_800x600)
        Me.GB_Tamaño.Controls.Add(Me.RB_640x480)
        Me.GB_Tamaño.Controls.Add(Me.Label2)
        Me.GB_Tamaño.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB_Tamaño.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_Tamaño.Location = New System.Drawing.Point(5, 314)
        Me.GB_Tamaño.Name = "GB_Tamaño"
        Me.GB_Tamaño.Size = New System.Drawing.Size(566, 79)
        Me.GB_Tamaño.TabIndex = 1
        Me.GB_Tamaño.TabStop = False
        Me.GB_Tamaño.Text = "Resolución"
        '
        'RB_1024x768
        '
        Me.RB_1024x768.AutoSize = True
        Me.RB_1024x768.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_1024x768.Location = New System.Drawing.Point(419, 35)
        Me.RB_1024x768.Name = "RB_1024x768"
        Me.RB_1024x768.Size = New System.Drawing.Size(87, 20)
        Me.RB_1024x768.TabIndex = 1
        Me.RB_1024x768.Text = "1024 x 768"
        Me.RB_1024x768.UseVisualStyleBackColor = True
        '
        'RB_800x600
        '
        Me.RB_800x600.AutoSize = True
        Me.RB_800x600.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_800x600.Location = New System.Drawing.Point(238, 35)
        Me.RB_800x600.Name = "RB_800x600"
        Me.RB_800x600.Size = New System.Drawing.Size(80, 20)
        Me.RB_800x600.TabIndex = 1
        Me.RB_800x600.Text = "800 x 600"
        Me.RB_800x600.UseVisualStyleBackColor = True
        '
        'RB_640x480
        '
        Me.RB_640x480.AutoSize = True
        Me.RB_640x480.Checked = True
        Me.RB_640x480.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_640x480.Location = New System.Drawing.Point(77, 35)
        Me.RB_640x480.Name = "RB_640x480"
        Me.RB_640x480.Size = New System.Drawing.Size(80, 20)
        Me.RB_640x480.TabIndex = 1
        Me.RB_640x480.TabStop = True
        Me.RB_640x480.Text = "640 x 480"
        Me.RB_640x480.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(89, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Vista Actual"
        '
        'FormConfigVideo
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Cancelar
        Me.ClientSize = New System.Drawing.Size(586, 473)
        Me.Controls.Add(Me.GB_Vistas)
        Me.Controls.Add(Me.GB_Tamaño)
        Me.Controls.Add(Me.B_Cancelar)
        Me.Controls.Add(Me.B_Aceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormConfigVideo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuración de video"
        Me.GB_Vistas.ResumeLayout(False)
        Me.GB_Vistas.PerformLayout()
        Me.P_Actual.ResumeLayout(False)
        Me.P_Actual.PerformLayout()
        Me.P_Inferior.ResumeLayout(False)
        Me.P_Inferior.PerformLayout()
        Me.P_Intermedio.ResumeLayout(False)
        Me.P_Intermedio.PerformLayout()
        Me.P_Superior.ResumeLayout(False)
        Me.P_Superior.PerformLayout()
        Me.GB_Tamaño.ResumeLayout(False)
        Me.GB_Tamaño.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
