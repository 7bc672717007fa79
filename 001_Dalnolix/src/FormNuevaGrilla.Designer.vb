<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNuevaGrilla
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
    Private WithEvents B_Aceptar As System.Windows.Forms.Button
    Private WithEvents B_Cancelar As System.Windows.Forms.Button
    Private WithEvents NUD_Puntos1 As System.Windows.Forms.NumericUpDown
    Private WithEvents L_Puntos1 As System.Windows.Forms.Label
    Private WithEvents L_Puntos2 As System.Windows.Forms.Label
    Private WithEvents LSeg1 As System.Windows.Forms.Label
    Private WithEvents LSeg2 As System.Windows.Forms.Label
    Private WithEvents NUD_Puntos2 As System.Windows.Forms.NumericUpDown
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormNuevaGrilla))
        Me.B_Aceptar = New System.Windows.Forms.Button
        Me.B_Cancelar = New System.Windows.Forms.Button
        Me.NUD_Puntos1 = New System.Windows.Forms.NumericUpDown
        Me.L_Puntos1 = New System.Windows.Forms.Label
        Me.L_Puntos2 = New System.Windows.Forms.Label
        Me.NUD_Puntos2 = New System.Windows.Forms.NumericUpDown
        Me.LSeg1 = New System.Windows.Forms.Label
        Me.LSeg2 = New System.Windows.Forms.Label
        CType(Me.NUD_Puntos1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Puntos2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(61, 184)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(80, 30)
        Me.B_Aceptar.TabIndex = 19
        Me.B_Aceptar.Text = "Aceptar"
        '
        'B_Cancelar
        '
        Me.B_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.B_Cancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Cancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Cancelar.Location = New System.Drawing.Point(189, 184)
        Me.B_Cancelar.Name = "B_Cancelar"
        Me.B_Cancelar.Size = New System.Drawing.Size(80, 30)
        Me.B_Cancelar.TabIndex = 20
        Me.B_Cancelar.Text = "Cancelar"
        '
        'NUD_Puntos1
        '
        Me.NUD_Puntos1.Location = New System.Drawing.Point(117, 45)
        Me.NUD_Puntos1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Puntos1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Puntos1.Name = "NUD_Puntos1"
        Me.NUD_Puntos1.Size = New System.Drawing.Size(99, 20)
        Me.NUD_Puntos1.TabIndex = 16
        Me.NUD_Puntos1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'L_Puntos1
        '
        Me.L_Puntos1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Puntos1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Puntos1.Location = New System.Drawing.Point(12, 9)
        Me.L_Puntos1.Name = "L_Puntos1"
        Me.L_Puntos1.Size = New System.Drawing.Size(177, 25)
        Me.L_Puntos1.TabIndex = 15
        Me.L_Puntos1.Text = "Divisiones en Segmentos:"
        Me.L_Puntos1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Puntos2
        '
        Me.L_Puntos2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Puntos2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Puntos2.Location = New System.Drawing.Point(12, 90)
        Me.L_Puntos2.Name = "L_Puntos2"
        Me.L_Puntos2.Size = New System.Drawing.Size(177, 23)
        Me.L_Puntos2.TabIndex = 17
        Me.L_Puntos2.Text = "Divisiones en Segmentos:"
        Me.L_Puntos2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Puntos2
        '
        Me.NUD_Puntos2.Location = New System.Drawing.Point(117, 124)
        Me.NUD_Puntos2.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Puntos2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Puntos2.Name = "NUD_Puntos2"
        Me.NUD_Puntos2.Size = New System.Drawing.Size(99, 20)
        Me.NUD_Puntos2.TabIndex = 18
        Me.NUD_Puntos2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'LSeg1
        '
        Me.LSeg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LSeg1.ForeColor = System.Drawing.Color.Black
        Me.LSeg1.Location = New System.Drawing.Point(180, 9)
        Me.LSeg1.Name = "LSeg1"
        Me.LSeg1.Size = New System.Drawing.Size(130, 25)
        Me.LSeg1.TabIndex = 15
        Me.LSeg1.Text = "100/101  102/104"
        Me.LSeg1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LSeg2
        '
        Me.LSeg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LSeg2.ForeColor = System.Drawing.Color.Black
        Me.LSeg2.Location = New System.Drawing.Point(180, 90)
        Me.LSeg2.Name = "LSeg2"
        Me.LSeg2.Size = New System.Drawing.Size(130, 23)
        Me.LSeg2.TabIndex = 17
        Me.LSeg2.Text = "200/200  350/890"
        Me.LSeg2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormNuevaGrilla
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Cancelar
        Me.ClientSize = New System.Drawing.Size(331, 220)
        Me.Controls.Add(Me.LSeg2)
        Me.Controls.Add(Me.LSeg1)
        Me.Controls.Add(Me.NUD_Puntos2)
        Me.Controls.Add(Me.L_Puntos2)
        Me.Controls.Add(Me.NUD_Puntos1)
        Me.Controls.Add(Me.L_Puntos1)
        Me.Controls.Add(Me.B_Cancelar)
        Me.Controls.Add(Me.B_Aceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormNuevaGrilla"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Crear grilla"
        CType(Me.NUD_Puntos1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Puntos2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
