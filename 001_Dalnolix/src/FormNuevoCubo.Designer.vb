Partial Class FormNuevoCubo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Private WithEvents Label_Titulo As System.Windows.Forms.Label
    Private WithEvents Label_X As System.Windows.Forms.Label
    Private WithEvents Label_Y As System.Windows.Forms.Label
    Private WithEvents Label_Z As System.Windows.Forms.Label
    Private WithEvents B_Aceptar As System.Windows.Forms.Button
    Private WithEvents B_Cancelar As System.Windows.Forms.Button
    Private WithEvents NUD_X As System.Windows.Forms.NumericUpDown
    Private WithEvents NUD_Y As System.Windows.Forms.NumericUpDown
    Private WithEvents NUD_Z As System.Windows.Forms.NumericUpDown
    Private WithEvents L_alto As System.Windows.Forms.Label
    Private WithEvents L_Largo As System.Windows.Forms.Label
    Private WithEvents L_Ancho As System.Windows.Forms.Label
    Private WithEvents NUD_Alto As System.Windows.Forms.NumericUpDown
    Private WithEvents NUD_Largo As System.Windows.Forms.NumericUpDown
    Private WithEvents NUD_Ancho As System.Windows.Forms.NumericUpDown
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormNuevoCubo))
        Me.Label_Titulo = New System.Windows.Forms.Label()
        Me.Label_X = New System.Windows.Forms.Label()
        Me.NUD_X = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label_Y = New System.Windows.Forms.Label()
        Me.NUD_Z = New System.Windows.Forms.NumericUpDown()
        Me.Label_Z = New System.Windows.Forms.Label()
        Me.B_Aceptar = New System.Windows.Forms.Button()
        Me.B_Cancelar = New System.Windows.Forms.Button()
        Me.NUD_Alto = New System.Windows.Forms.NumericUpDown()
        Me.L_alto = New System.Windows.Forms.Label()
        Me.NUD_Largo = New System.Windows.Forms.NumericUpDown()
        Me.L_Largo = New System.Windows.Forms.Label()
        Me.NUD_Ancho = New System.Windows.Forms.NumericUpDown()
        Me.L_Ancho = New System.Windows.Forms.Label()
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Alto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Largo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ancho, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Titulo
        '
        Me.Label_Titulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Titulo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_Titulo.Location = New System.Drawing.Point(16, 8)
        Me.Label_Titulo.Name = "Label_Titulo"
        Me.Label_Titulo.Size = New System.Drawing.Size(152, 16)
        Me.Label_Titulo.TabIndex = 0
        Me.Label_Titulo.Text = "Parámetros del cubo"
        '
        'Label_X
        '
        Me.Label_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_X.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_X.Location = New System.Drawing.Point(8, 40)
        Me.Label_X.Name = "Label_X"
        Me.Label_X.Size = New System.Drawing.Size(72, 16)
        Me.Label_X.TabIndex = 1
        Me.Label_X.Text = "Xo"
        Me.Label_X.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'NUD_X
        '
        Me.NUD_X.DecimalPlaces = 2
        Me.NUD_X.Location = New System.Drawing.Point(96, 40)
        Me.NUD_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_X.Name = "NUD_X"
        Me.NUD_X.Size = New System.Drawing.Size(152, 20)
        Me.NUD_X.TabIndex = 2
        '
        'NUD_Y
        '
        Me.NUD_Y.DecimalPlaces = 2
        Me.NUD_Y.Location = New System.Drawing.Point(96, 72)
        Me.NUD_Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Y.Name = "NUD_Y"
        Me.NUD_Y.Size = New System.Drawing.Size(152, 20)
        Me.NUD_Y.TabIndex = 4
        '
        'Label_Y
        '
        Me.Label_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Y.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_Y.Location = New System.Drawing.Point(8, 72)
        Me.Label_Y.Name = "Label_Y"
        Me.Label_Y.Size = New System.Drawing.Size(72, 16)
        Me.Label_Y.TabIndex = 3
        Me.Label_Y.Text = "Yo"
        Me.Label_Y.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'NUD_Z
        '
        Me.NUD_Z.DecimalPlaces = 2
        Me.NUD_Z.Location = New System.Drawing.Point(96, 104)
        Me.NUD_Z.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Z.Name = "NUD_Z"
        Me.NUD_Z.Size = New System.Drawing.Size(152, 20)
        Me.NUD_Z.TabIndex = 6
        '
        'Label_Z
        '
        Me.Label_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Z.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_Z.Location = New System.Drawing.Point(8, 104)
        Me.Label_Z.Name = "Label_Z"
        Me.Label_Z.Size = New System.Drawing.Size(72, 16)
        Me.Label_Z.TabIndex = 5
        Me.Label_Z.Text = "Zo"
        Me.Label_Z.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(32, 240)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(80, 30)
        Me.B_Aceptar.TabIndex = 13
        Me.B_Aceptar.Text = "Aceptar"
        '
        'B_Cancelar
        '
        Me.B_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.B_Cancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Cancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Cancelar.Location = New System.Drawing.Point(160, 240)
        Me.B_Cancelar.Name = "B_Cancelar"
        Me.B_Cancelar.Size = New System.Drawing.Size(80, 30)
        Me.B_Cancelar.TabIndex = 14
        Me.B_Cancelar.Text = "Cancelar"
        '
        'NUD_Alto
        '
        Me.NUD_Alto.DecimalPlaces = 2
        Me.NUD_Alto.Location = New System.Drawing.Point(96, 200)
        Me.NUD_Alto.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Alto.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Alto.Name = "NUD_Alto"
        Me.NUD_Alto.Size = New System.Drawing.Size(152, 20)
        Me.NUD_Alto.TabIndex = 12
        Me.NUD_Alto.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'L_alto
        '
        Me.L_alto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_alto.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_alto.Location = New System.Drawing.Point(8, 200)
        Me.L_alto.Name = "L_alto"
        Me.L_alto.Size = New System.Drawing.Size(72, 16)
        Me.L_alto.TabIndex = 11
        Me.L_alto.Text = "Alto (Z)"
        Me.L_alto.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'NUD_Largo
        '
        Me.NUD_Largo.DecimalPlaces = 2
        Me.NUD_Largo.Location = New System.Drawing.Point(96, 168)
        Me.NUD_Largo.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Largo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Largo.Name = "NUD_Largo"
        Me.NUD_Largo.Size = New System.Drawing.Size(152, 20)
        Me.NUD_Largo.TabIndex = 10
        Me.NUD_Largo.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'L_Largo
        '
        Me.L_Largo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Largo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Largo.Location = New System.Drawing.Point(8, 168)
        Me.L_Largo.Name = "L_Largo"
        Me.L_Largo.Size = New System.Drawing.Size(72, 16)
        Me.L_Largo.TabIndex = 9
        Me.L_Largo.Text = "Largo (y)"
        Me.L_Largo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'NUD_Ancho
        '
        Me.NUD_Ancho.DecimalPlaces = 2
        Me.NUD_Ancho.Location = New System.Drawing.Point(96, 136)
        Me.NUD_Ancho.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Ancho.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ancho.Name = "NUD_Ancho"
        Me.NUD_Ancho.Size = New System.Drawing.Size(152, 20)
        Me.NUD_Ancho.TabIndex = 8
        Me.NUD_Ancho.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'L_Ancho
        '
        Me.L_Ancho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Ancho.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Ancho.Location = New System.Drawing.Point(8, 136)
        Me.L_Ancho.Name = "L_Ancho"
        Me.L_Ancho.Size = New System.Drawing.Size(72, 16)
        Me.L_Ancho.TabIndex = 7
        Me.L_Ancho.Text = "Ancho (x)"
        Me.L_Ancho.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'FormNuevoCubo
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Cancelar
        Me.ClientSize = New System.Drawing.Size(274, 280)
        Me.Controls.Add(Me.NUD_Alto)
        Me.Controls.Add(Me.L_alto)
        Me.Controls.Add(Me.NUD_Largo)
        Me.Controls.Add(Me.L_Largo)
        Me.Controls.Add(Me.NUD_Ancho)
        Me.Controls.Add(Me.L_Ancho)
        Me.Controls.Add(Me.B_Cancelar)
        Me.Controls.Add(Me.B_Aceptar)
        Me.Controls.Add(Me.NUD_Z)
        Me.Controls.Add(Me.Label_Z)
        Me.Controls.Add(Me.NUD_Y)
        Me.Controls.Add(Me.Label_Y)
        Me.Controls.Add(Me.NUD_X)
        Me.Controls.Add(Me.Label_X)
        Me.Controls.Add(Me.Label_Titulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormNuevoCubo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Insertar cubo"
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Alto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Largo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ancho, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
