Partial Class FormNuevoPunto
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
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormNuevoPunto))
        Me.Label_Titulo = New System.Windows.Forms.Label
        Me.Label_X = New System.Windows.Forms.Label
        Me.NUD_X = New System.Windows.Forms.NumericUpDown
        Me.NUD_Y = New System.Windows.Forms.NumericUpDown
        Me.Label_Y = New System.Windows.Forms.Label
        Me.NUD_Z = New System.Windows.Forms.NumericUpDown
        Me.Label_Z = New System.Windows.Forms.Label
        Me.B_Aceptar = New System.Windows.Forms.Button
        Me.B_Cancelar = New System.Windows.Forms.Button
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Titulo
        '
        Me.Label_Titulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Titulo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_Titulo.Location = New System.Drawing.Point(24, 8)
        Me.Label_Titulo.Name = "Label_Titulo"
        Me.Label_Titulo.Size = New System.Drawing.Size(152, 16)
        Me.Label_Titulo.TabIndex = 0
        Me.Label_Titulo.Text = "Coordenadas del punto"
        '
        'Label_X
        '
        Me.Label_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_X.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_X.Location = New System.Drawing.Point(16, 40)
        Me.Label_X.Name = "Label_X"
        Me.Label_X.Size = New System.Drawing.Size(32, 16)
        Me.Label_X.TabIndex = 1
        Me.Label_X.Text = "X"
        '
        'NUD_X
        '
        Me.NUD_X.DecimalPlaces = 2
        Me.NUD_X.Location = New System.Drawing.Point(48, 40)
        Me.NUD_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_X.Name = "NUD_X"
        Me.NUD_X.Size = New System.Drawing.Size(168, 20)
        Me.NUD_X.TabIndex = 2
        '
        'NUD_Y
        '
        Me.NUD_Y.DecimalPlaces = 2
        Me.NUD_Y.Location = New System.Drawing.Point(48, 72)
        Me.NUD_Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Y.Name = "NUD_Y"
        Me.NUD_Y.Size = New System.Drawing.Size(168, 20)
        Me.NUD_Y.TabIndex = 4
        '
        'Label_Y
        '
        Me.Label_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Y.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_Y.Location = New System.Drawing.Point(16, 72)
        Me.Label_Y.Name = "Label_Y"
        Me.Label_Y.Size = New System.Drawing.Size(32, 16)
        Me.Label_Y.TabIndex = 3
        Me.Label_Y.Text = "Y"
        '
        'NUD_Z
        '
        Me.NUD_Z.DecimalPlaces = 2
        Me.NUD_Z.Location = New System.Drawing.Point(48, 104)
        Me.NUD_Z.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Z.Name = "NUD_Z"
        Me.NUD_Z.Size = New System.Drawing.Size(168, 20)
        Me.NUD_Z.TabIndex = 6
        '
        'Label_Z
        '
        Me.Label_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Z.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_Z.Location = New System.Drawing.Point(16, 104)
        Me.Label_Z.Name = "Label_Z"
        Me.Label_Z.Size = New System.Drawing.Size(32, 16)
        Me.Label_Z.TabIndex = 5
        Me.Label_Z.Text = "Z"
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(27, 144)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(80, 30)
        Me.B_Aceptar.TabIndex = 7
        Me.B_Aceptar.Text = "Aceptar"
        '
        'B_Cancelar
        '
        Me.B_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.B_Cancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Cancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Cancelar.Location = New System.Drawing.Point(139, 144)
        Me.B_Cancelar.Name = "B_Cancelar"
        Me.B_Cancelar.Size = New System.Drawing.Size(80, 30)
        Me.B_Cancelar.TabIndex = 8
        Me.B_Cancelar.Text = "Cancelar"
        '
        'FormNuevoPunto
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Cancelar
        Me.ClientSize = New System.Drawing.Size(234, 184)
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
        Me.Name = "FormNuevoPunto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Insertar punto"
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Z, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
