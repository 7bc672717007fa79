<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNuevaCuerda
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
    Private WithEvents Label_Titulo As System.Windows.Forms.Label
    Private WithEvents B_Aceptar As System.Windows.Forms.Button
    Private WithEvents B_Cancelar As System.Windows.Forms.Button
    Private WithEvents NUD_Puntos As System.Windows.Forms.NumericUpDown
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormNuevaCuerda))
        Me.Label_Titulo = New System.Windows.Forms.Label
        Me.B_Aceptar = New System.Windows.Forms.Button
        Me.B_Cancelar = New System.Windows.Forms.Button
        Me.NUD_Puntos = New System.Windows.Forms.NumericUpDown
        CType(Me.NUD_Puntos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Titulo
        '
        Me.Label_Titulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Titulo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_Titulo.Location = New System.Drawing.Point(16, 8)
        Me.Label_Titulo.Name = "Label_Titulo"
        Me.Label_Titulo.Size = New System.Drawing.Size(246, 33)
        Me.Label_Titulo.TabIndex = 0
        Me.Label_Titulo.Text = "Cantidad de puntos intermedios de la cuerda:"
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(32, 99)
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
        Me.B_Cancelar.Location = New System.Drawing.Point(160, 99)
        Me.B_Cancelar.Name = "B_Cancelar"
        Me.B_Cancelar.Size = New System.Drawing.Size(80, 30)
        Me.B_Cancelar.TabIndex = 14
        Me.B_Cancelar.Text = "Cancelar"
        '
        'NUD_Puntos
        '
        Me.NUD_Puntos.Location = New System.Drawing.Point(96, 44)
        Me.NUD_Puntos.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_Puntos.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Puntos.Name = "NUD_Puntos"
        Me.NUD_Puntos.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Puntos.TabIndex = 12
        Me.NUD_Puntos.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'FormNuevaCuerda
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Cancelar
        Me.ClientSize = New System.Drawing.Size(274, 142)
        Me.Controls.Add(Me.NUD_Puntos)
        Me.Controls.Add(Me.B_Cancelar)
        Me.Controls.Add(Me.B_Aceptar)
        Me.Controls.Add(Me.Label_Titulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormNuevaCuerda"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Crear cuerda"
        CType(Me.NUD_Puntos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
