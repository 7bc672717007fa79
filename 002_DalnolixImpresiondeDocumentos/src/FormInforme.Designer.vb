Partial Friend Class FormInforme
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

#Region "Declaraciones"
    Private WithEvents L_TeResponsable As System.Windows.Forms.Label
    Private WithEvents L_Direccion As System.Windows.Forms.Label
    Private WithEvents L_Web As System.Windows.Forms.Label
    Private WithEvents L_Responsable As System.Windows.Forms.Label
    Private WithEvents L_TeEmpresa As System.Windows.Forms.Label
    Private WithEvents TB_Empresa As System.Windows.Forms.TextBox
    Private WithEvents L_Empresa As System.Windows.Forms.Label
    Private WithEvents L_Logo As System.Windows.Forms.Label
    Private WithEvents PB_Logo As System.Windows.Forms.PictureBox
    Private WithEvents CM_Logo As System.Windows.Forms.ContextMenu
    Private WithEvents MI_LogoCambiar As System.Windows.Forms.MenuItem
    Private WithEvents MI_LogoQuitar As System.Windows.Forms.MenuItem
    Private WithEvents P_Titulo As System.Windows.Forms.Panel
    Private WithEvents P_Button1 As System.Windows.Forms.Panel
    Private WithEvents L_Titulo As System.Windows.Forms.Label
    Private WithEvents P_Button2 As System.Windows.Forms.Panel
    Private WithEvents P_Botones As System.Windows.Forms.Panel
    Private WithEvents P_Top2 As System.Windows.Forms.Panel
    Private WithEvents B_Cancelar As System.Windows.Forms.Button
    Private WithEvents P_Top1 As System.Windows.Forms.Panel
    Private WithEvents B_Aceptar As System.Windows.Forms.Button
    Private WithEvents L_EMail As System.Windows.Forms.Label
    Private WithEvents B_Default As System.Windows.Forms.Button
    Private WithEvents P_Logo As System.Windows.Forms.Panel
    Private WithEvents TB_Linea4 As System.Windows.Forms.TextBox
    Private WithEvents TB_Linea2 As System.Windows.Forms.TextBox
    Private WithEvents TB_Linea1 As System.Windows.Forms.TextBox
    Private WithEvents TB_Linea3 As System.Windows.Forms.TextBox
    Private WithEvents TB_Linea6 As System.Windows.Forms.TextBox
    Friend WithEvents B_QuitarLogo As System.Windows.Forms.Button
    Friend WithEvents B_CambiarLogo As System.Windows.Forms.Button
    Private WithEvents TB_Linea5 As System.Windows.Forms.TextBox
#End Region

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormInforme))
        Me.P_Titulo = New System.Windows.Forms.Panel
        Me.P_Button1 = New System.Windows.Forms.Panel
        Me.L_Titulo = New System.Windows.Forms.Label
        Me.P_Button2 = New System.Windows.Forms.Panel
        Me.P_Botones = New System.Windows.Forms.Panel
        Me.B_Default = New System.Windows.Forms.Button
        Me.P_Top2 = New System.Windows.Forms.Panel
        Me.B_Cancelar = New System.Windows.Forms.Button
        Me.P_Top1 = New System.Windows.Forms.Panel
        Me.B_Aceptar = New System.Windows.Forms.Button
        Me.TB_Linea6 = New System.Windows.Forms.TextBox
        Me.L_TeResponsable = New System.Windows.Forms.Label
        Me.TB_Linea4 = New System.Windows.Forms.TextBox
        Me.TB_Linea2 = New System.Windows.Forms.TextBox
        Me.TB_Linea5 = New System.Windows.Forms.TextBox
        Me.TB_Linea1 = New System.Windows.Forms.TextBox
        Me.TB_Linea3 = New System.Windows.Forms.TextBox
        Me.L_Direccion = New System.Windows.Forms.Label
        Me.L_Web = New System.Windows.Forms.Label
        Me.L_Responsable = New System.Windows.Forms.Label
        Me.L_EMail = New System.Windows.Forms.Label
        Me.L_TeEmpresa = New System.Windows.Forms.Label
        Me.TB_Empresa = New System.Windows.Forms.TextBox
        Me.L_Empresa = New System.Windows.Forms.Label
        Me.L_Logo = New System.Windows.Forms.Label
        Me.PB_Logo = New System.Windows.Forms.PictureBox
        Me.CM_Logo = New System.Windows.Forms.ContextMenu
        Me.MI_LogoCambiar = New System.Windows.Forms.MenuItem
        Me.MI_LogoQuitar = New System.Windows.Forms.MenuItem
        Me.P_Logo = New System.Windows.Forms.Panel
        Me.B_QuitarLogo = New System.Windows.Forms.Button
        Me.B_CambiarLogo = New System.Windows.Forms.Button
        Me.P_Titulo.SuspendLayout()
        Me.P_Botones.SuspendLayout()
        CType(Me.PB_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P_Logo.SuspendLayout()
        Me.SuspendLayout()
        '
        'P_Titulo
        '
        Me.P_Titulo.BackColor = System.Drawing.SystemColors.Window
        Me.P_Titulo.Controls.Add(Me.P_Button1)
        Me.P_Titulo.Controls.Add(Me.L_Titulo)
        Me.P_Titulo.Controls.Add(Me.P_Button2)
        Me.P_Titulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.P_Titulo.Location = New System.Drawing.Point(0, 0)
        Me.P_Titulo.Name = "P_Titulo"
        Me.P_Titulo.Size = New System.Drawing.Size(354, 48)
        Me.P_Titulo.TabIndex = 1
        '
        'P_Button1
        '
        Me.P_Button1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.P_Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.P_Button1.Location = New System.Drawing.Point(0, 46)
        Me.P_Button1.Name = "P_Button1"
        Me.P_Button1.Size = New System.Drawing.Size(354, 1)
        Me.P_Button1.TabIndex = 1
        '
        'L_Titulo
        '
        Me.L_Titulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Titulo.Location = New System.Drawing.Point(8, 8)
        Me.L_Titulo.Name = "L_Titulo"
        Me.L_Titulo.Size = New System.Drawing.Size(344, 32)
        Me.L_Titulo.TabIndex = 0
        Me.L_Titulo.Text = "Configurar el encabezado de los informes"
        Me.L_Titulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P_Button2
        '
        Me.P_Button2.BackColor = System.Drawing.SystemColors.Window
        Me.P_Button2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.P_Button2.Location = New System.Drawing.Point(0, 47)
        Me.P_Button2.Name = "P_Button2"
        Me.P_Button2.Size = New System.Drawing.Size(354, 1)
        Me.P_Button2.TabIndex = 2
        '
        'P_Botones
        '
        Me.P_Botones.Controls.Add(Me.B_Default)
        Me.P_Botones.Controls.Add(Me.P_Top2)
        Me.P_Botones.Controls.Add(Me.B_Cancelar)
        Me.P_Botones.Controls.Add(Me.P_Top1)
        Me.P_Botones.Controls.Add(Me.B_Aceptar)
        Me.P_Botones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.P_Botones.Location = New System.Drawing.Point(0, 345)
        Me.P_Botones.Name = "P_Botones"
        Me.P_Botones.Size = New System.Drawing.Size(354, 48)
        Me.P_Botones.TabIndex = 0
        '
        'B_Default
        '
        Me.B_Default.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.B_Default.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Default.Location = New System.Drawing.Point(8, 16)
        Me.B_Default.Name = "B_Default"
        Me.B_Default.Size = New System.Drawing.Size(88, 24)
        Me.B_Default.TabIndex = 4
        Me.B_Default.Text = "&Datos Originales"
        '
        'P_Top2
        '
        Me.P_Top2.BackColor = System.Drawing.SystemColors.Window
        Me.P_Top2.Dock = System.Windows.Forms.DockStyle.Top
        Me.P_Top2.Location = New System.Drawing.Point(0, 1)
        Me.P_Top2.Name = "P_Top2"
        Me.P_Top2.Size = New System.Drawing.Size(354, 1)
        Me.P_Top2.TabIndex = 3
        '
        'B_Cancelar
        '
        Me.B_Cancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.B_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.B_Cancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Cancelar.Location = New System.Drawing.Point(264, 16)
        Me.B_Cancelar.Name = "B_Cancelar"
        Me.B_Cancelar.Size = New System.Drawing.Size(80, 24)
        Me.B_Cancelar.TabIndex = 1
        Me.B_Cancelar.Text = "&Cancelar"
        '
        'P_Top1
        '
        Me.P_Top1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.P_Top1.Dock = System.Windows.Forms.DockStyle.Top
        Me.P_Top1.Location = New System.Drawing.Point(0, 0)
        Me.P_Top1.Name = "P_Top1"
        Me.P_Top1.Size = New System.Drawing.Size(354, 1)
        Me.P_Top1.TabIndex = 2
        '
        'B_Aceptar
        '
        Me.B_Aceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Location = New System.Drawing.Point(176, 16)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(80, 24)
        Me.B_Aceptar.TabIndex = 0
        Me.B_Aceptar.Text = "&Aceptar"
        '
        'TB_Linea6
        '
        Me.TB_Linea6.Location = New System.Drawing.Point(80, 200)
        Me.TB_Linea6.MaxLength = 100
        Me.TB_Linea6.Name = "TB_Linea6"
        Me.TB_Linea6.Size = New System.Drawing.Size(264, 20)
        Me.TB_Linea6.TabIndex = 16
        '
        'L_TeResponsable
        '
        Me.L_TeResponsable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_TeResponsable.ForeColor = System.Drawing.Color.SteelBlue
        Me.L_TeResponsable.Location = New System.Drawing.Point(16, 200)
        Me.L_TeResponsable.Name = "L_TeResponsable"
        Me.L_TeResponsable.Size = New System.Drawing.Size(64, 20)
        Me.L_TeResponsable.TabIndex = 15
        Me.L_TeResponsable.Text = "Linea 6:"
        Me.L_TeResponsable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Linea4
        '
        Me.TB_Linea4.Location = New System.Drawing.Point(80, 152)
        Me.TB_Linea4.MaxLength = 100
        Me.TB_Linea4.Name = "TB_Linea4"
        Me.TB_Linea4.Size = New System.Drawing.Size(264, 20)
        Me.TB_Linea4.TabIndex = 12
        '
        'TB_Linea2
        '
        Me.TB_Linea2.Location = New System.Drawing.Point(80, 104)
        Me.TB_Linea2.MaxLength = 100
        Me.TB_Linea2.Name = "TB_Linea2"
        Me.TB_Linea2.Size = New System.Drawing.Size(264, 20)
        Me.TB_Linea2.TabIndex = 8
        '
        'TB_Linea5
        '
        Me.TB_Linea5.Location = New System.Drawing.Point(80, 176)
        Me.TB_Linea5.MaxLength = 100
        Me.TB_Linea5.Name = "TB_Linea5"
        Me.TB_Linea5.Size = New System.Drawing.Size(264, 20)
        Me.TB_Linea5.TabIndex = 14
        '
        'TB_Linea1
        '
        Me.TB_Linea1.Location = New System.Drawing.Point(80, 80)
        Me.TB_Linea1.MaxLength = 100
        Me.TB_Linea1.Name = "TB_Linea1"
        Me.TB_Linea1.Size = New System.Drawing.Size(264, 20)
        Me.TB_Linea1.TabIndex = 6
        '
        'TB_Linea3
        '
        Me.TB_Linea3.Location = New System.Drawing.Point(80, 128)
        Me.TB_Linea3.MaxLength = 100
        Me.TB_Linea3.Name = "TB_Linea3"
        Me.TB_Linea3.Size = New System.Drawing.Size(264, 20)
        Me.TB_Linea3.TabIndex = 10
        '
        'L_Direccion
        '
        Me.L_Direccion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Direccion.ForeColor = System.Drawing.Color.SteelBlue
        Me.L_Direccion.Location = New System.Drawing.Point(16, 80)
        Me.L_Direccion.Name = "L_Direccion"
        Me.L_Direccion.Size = New System.Drawing.Size(64, 20)
        Me.L_Direccion.TabIndex = 5
        Me.L_Direccion.Text = "Linea 1:"
        Me.L_Direccion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Web
        '
        Me.L_Web.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Web.ForeColor = System.Drawing.Color.SteelBlue
        Me.L_Web.Location = New System.Drawing.Point(16, 128)
        Me.L_Web.Name = "L_Web"
        Me.L_Web.Size = New System.Drawing.Size(64, 20)
        Me.L_Web.TabIndex = 9
        Me.L_Web.Text = "Linea 3:"
        Me.L_Web.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Responsable
        '
        Me.L_Responsable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Responsable.ForeColor = System.Drawing.Color.SteelBlue
        Me.L_Responsable.Location = New System.Drawing.Point(16, 152)
        Me.L_Responsable.Name = "L_Responsable"
        Me.L_Responsable.Size = New System.Drawing.Size(64, 20)
        Me.L_Responsable.TabIndex = 11
        Me.L_Responsable.Text = "Linea 4:"
        Me.L_Responsable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_EMail
        '
        Me.L_EMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_EMail.ForeColor = System.Drawing.Color.SteelBlue
        Me.L_EMail.Location = New System.Drawing.Point(16, 176)
        Me.L_EMail.Name = "L_EMail"
        Me.L_EMail.Size = New System.Drawing.Size(64, 20)
        Me.L_EMail.TabIndex = 13
        Me.L_EMail.Text = "Linea 5:"
        Me.L_EMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_TeEmpresa
        '
        Me.L_TeEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_TeEmpresa.ForeColor = System.Drawing.Color.SteelBlue
        Me.L_TeEmpresa.Location = New System.Drawing.Point(16, 104)
        Me.L_TeEmpresa.Name = "L_TeEmpresa"
        Me.L_TeEmpresa.Size = New System.Drawing.Size(64, 20)
        Me.L_TeEmpresa.TabIndex = 7
        Me.L_TeEmpresa.Text = "Linea 2:"
        Me.L_TeEmpresa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TB_Empresa
        '
        Me.TB_Empresa.Location = New System.Drawing.Point(80, 56)
        Me.TB_Empresa.MaxLength = 50
        Me.TB_Empresa.Name = "TB_Empresa"
        Me.TB_Empresa.Size = New System.Drawing.Size(264, 20)
        Me.TB_Empresa.TabIndex = 4
        '
        'L_Empresa
        '
        Me.L_Empresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Empresa.ForeColor = System.Drawing.Color.SteelBlue
        Me.L_Empresa.Location = New System.Drawing.Point(16, 56)
        Me.L_Empresa.Name = "L_Empresa"
        Me.L_Empresa.Size = New System.Drawing.Size(64, 20)
        Me.L_Empresa.TabIndex = 3
        Me.L_Empresa.Text = "Empresa:"
        Me.L_Empresa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Logo
        '
        Me.L_Logo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Logo.ForeColor = System.Drawing.Color.SteelBlue
        Me.L_Logo.Location = New System.Drawing.Point(16, 228)
        Me.L_Logo.Name = "L_Logo"
        Me.L_Logo.Size = New System.Drawing.Size(64, 20)
        Me.L_Logo.TabIndex = 2
        Me.L_Logo.Text = "Logo:"
        Me.L_Logo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_Logo
        '
        Me.PB_Logo.BackColor = System.Drawing.SystemColors.Window
        Me.PB_Logo.ContextMenu = Me.CM_Logo
        Me.PB_Logo.Location = New System.Drawing.Point(8, 8)
        Me.PB_Logo.Name = "PB_Logo"
        Me.PB_Logo.Size = New System.Drawing.Size(96, 32)
        Me.PB_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB_Logo.TabIndex = 29
        Me.PB_Logo.TabStop = False
        '
        'CM_Logo
        '
        Me.CM_Logo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_LogoCambiar, Me.MI_LogoQuitar})
        '
        'MI_LogoCambiar
        '
        Me.MI_LogoCambiar.Index = 0
        Me.MI_LogoCambiar.Text = "Cambiar"
        '
        'MI_LogoQuitar
        '
        Me.MI_LogoQuitar.Index = 1
        Me.MI_LogoQuitar.Text = "Quitar"
        '
        'P_Logo
        '
        Me.P_Logo.BackColor = System.Drawing.SystemColors.Window
        Me.P_Logo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P_Logo.ContextMenu = Me.CM_Logo
        Me.P_Logo.Controls.Add(Me.PB_Logo)
        Me.P_Logo.Location = New System.Drawing.Point(80, 228)
        Me.P_Logo.Name = "P_Logo"
        Me.P_Logo.Size = New System.Drawing.Size(262, 68)
        Me.P_Logo.TabIndex = 30
        '
        'B_QuitarLogo
        '
        Me.B_QuitarLogo.Location = New System.Drawing.Point(86, 307)
        Me.B_QuitarLogo.Name = "B_QuitarLogo"
        Me.B_QuitarLogo.Size = New System.Drawing.Size(96, 27)
        Me.B_QuitarLogo.TabIndex = 31
        Me.B_QuitarLogo.Text = "Quitar logo"
        Me.B_QuitarLogo.UseVisualStyleBackColor = True
        '
        'B_CambiarLogo
        '
        Me.B_CambiarLogo.Location = New System.Drawing.Point(236, 307)
        Me.B_CambiarLogo.Name = "B_CambiarLogo"
        Me.B_CambiarLogo.Size = New System.Drawing.Size(96, 27)
        Me.B_CambiarLogo.TabIndex = 32
        Me.B_CambiarLogo.Text = "Cambiar Logo"
        Me.B_CambiarLogo.UseVisualStyleBackColor = True
        '
        'FormInforme
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(354, 393)
        Me.Controls.Add(Me.B_CambiarLogo)
        Me.Controls.Add(Me.B_QuitarLogo)
        Me.Controls.Add(Me.P_Logo)
        Me.Controls.Add(Me.L_Logo)
        Me.Controls.Add(Me.TB_Linea6)
        Me.Controls.Add(Me.TB_Linea4)
        Me.Controls.Add(Me.TB_Linea2)
        Me.Controls.Add(Me.TB_Linea5)
        Me.Controls.Add(Me.TB_Linea1)
        Me.Controls.Add(Me.TB_Linea3)
        Me.Controls.Add(Me.TB_Empresa)
        Me.Controls.Add(Me.L_TeResponsable)
        Me.Controls.Add(Me.L_Direccion)
        Me.Controls.Add(Me.L_Web)
        Me.Controls.Add(Me.L_Responsable)
        Me.Controls.Add(Me.L_EMail)
        Me.Controls.Add(Me.L_TeEmpresa)
        Me.Controls.Add(Me.L_Empresa)
        Me.Controls.Add(Me.P_Botones)
        Me.Controls.Add(Me.P_Titulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormInforme"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Informe"
        Me.P_Titulo.ResumeLayout(False)
        Me.P_Botones.ResumeLayout(False)
        CType(Me.PB_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P_Logo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
