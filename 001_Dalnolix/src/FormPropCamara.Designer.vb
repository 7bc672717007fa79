Partial Class FormPropCamara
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

    Private WithEvents Label_X As System.Windows.Forms.Label
    Private WithEvents Label_Y As System.Windows.Forms.Label
    Private WithEvents Label_Z As System.Windows.Forms.Label
    Private WithEvents B_Aceptar As System.Windows.Forms.Button
    Private WithEvents NUD_X As System.Windows.Forms.NumericUpDown
    Private WithEvents NUD_Y As System.Windows.Forms.NumericUpDown
    Private WithEvents NUD_Z As System.Windows.Forms.NumericUpDown
    Private WithEvents NUD_Phi As System.Windows.Forms.NumericUpDown
    Private WithEvents L_Phi As System.Windows.Forms.Label
    Private WithEvents NUD_Tita As System.Windows.Forms.NumericUpDown
    Private WithEvents L_Tita As System.Windows.Forms.Label
    Private WithEvents GB_Centro As System.Windows.Forms.GroupBox
    Private WithEvents GB_Rotacion As System.Windows.Forms.GroupBox
    Private WithEvents P_Fondo As System.Windows.Forms.Panel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPropCamara))
        Me.Label_X = New System.Windows.Forms.Label
        Me.NUD_X = New System.Windows.Forms.NumericUpDown
        Me.NUD_Y = New System.Windows.Forms.NumericUpDown
        Me.Label_Y = New System.Windows.Forms.Label
        Me.NUD_Z = New System.Windows.Forms.NumericUpDown
        Me.Label_Z = New System.Windows.Forms.Label
        Me.B_Aceptar = New System.Windows.Forms.Button
        Me.NUD_Phi = New System.Windows.Forms.NumericUpDown
        Me.L_Phi = New System.Windows.Forms.Label
        Me.NUD_Tita = New System.Windows.Forms.NumericUpDown
        Me.L_Tita = New System.Windows.Forms.Label
        Me.GB_Centro = New System.Windows.Forms.GroupBox
        Me.GB_Rotacion = New System.Windows.Forms.GroupBox
        Me.P_Fondo = New System.Windows.Forms.Panel
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Phi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tita, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_Centro.SuspendLayout()
        Me.GB_Rotacion.SuspendLayout()
        Me.P_Fondo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_X
        '
        Me.Label_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_X.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_X.Location = New System.Drawing.Point(8, 24)
        Me.Label_X.Name = "Label_X"
        Me.Label_X.Size = New System.Drawing.Size(72, 16)
        Me.Label_X.TabIndex = 0
        Me.Label_X.Text = "Xo"
        Me.Label_X.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'NUD_X
        '
        Me.NUD_X.DecimalPlaces = 2
        Me.NUD_X.Location = New System.Drawing.Point(104, 24)
        Me.NUD_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_X.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NUD_X.Name = "NUD_X"
        Me.NUD_X.Size = New System.Drawing.Size(152, 22)
        Me.NUD_X.TabIndex = 1
        '
        'NUD_Y
        '
        Me.NUD_Y.DecimalPlaces = 2
        Me.NUD_Y.Location = New System.Drawing.Point(104, 56)
        Me.NUD_Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Y.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NUD_Y.Name = "NUD_Y"
        Me.NUD_Y.Size = New System.Drawing.Size(152, 22)
        Me.NUD_Y.TabIndex = 3
        '
        'Label_Y
        '
        Me.Label_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Y.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_Y.Location = New System.Drawing.Point(8, 56)
        Me.Label_Y.Name = "Label_Y"
        Me.Label_Y.Size = New System.Drawing.Size(72, 16)
        Me.Label_Y.TabIndex = 2
        Me.Label_Y.Text = "Yo"
        Me.Label_Y.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'NUD_Z
        '
        Me.NUD_Z.DecimalPlaces = 2
        Me.NUD_Z.Location = New System.Drawing.Point(104, 88)
        Me.NUD_Z.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Z.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NUD_Z.Name = "NUD_Z"
        Me.NUD_Z.Size = New System.Drawing.Size(152, 22)
        Me.NUD_Z.TabIndex = 5
        '
        'Label_Z
        '
        Me.Label_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Z.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_Z.Location = New System.Drawing.Point(8, 88)
        Me.Label_Z.Name = "Label_Z"
        Me.Label_Z.Size = New System.Drawing.Size(72, 16)
        Me.Label_Z.TabIndex = 4
        Me.Label_Z.Text = "Zo"
        Me.Label_Z.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(120, 264)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(80, 32)
        Me.B_Aceptar.TabIndex = 1
        Me.B_Aceptar.Text = "Cerrar"
        '
        'NUD_Phi
        '
        Me.NUD_Phi.DecimalPlaces = 2
        Me.NUD_Phi.Location = New System.Drawing.Point(104, 56)
        Me.NUD_Phi.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Phi.Name = "NUD_Phi"
        Me.NUD_Phi.Size = New System.Drawing.Size(152, 22)
        Me.NUD_Phi.TabIndex = 3
        Me.NUD_Phi.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'L_Phi
        '
        Me.L_Phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Phi.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Phi.Location = New System.Drawing.Point(8, 56)
        Me.L_Phi.Name = "L_Phi"
        Me.L_Phi.Size = New System.Drawing.Size(72, 16)
        Me.L_Phi.TabIndex = 2
        Me.L_Phi.Text = "Eje Y"
        Me.L_Phi.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'NUD_Tita
        '
        Me.NUD_Tita.DecimalPlaces = 2
        Me.NUD_Tita.Location = New System.Drawing.Point(104, 24)
        Me.NUD_Tita.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Tita.Name = "NUD_Tita"
        Me.NUD_Tita.Size = New System.Drawing.Size(152, 22)
        Me.NUD_Tita.TabIndex = 1
        Me.NUD_Tita.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'L_Tita
        '
        Me.L_Tita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Tita.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Tita.Location = New System.Drawing.Point(8, 24)
        Me.L_Tita.Name = "L_Tita"
        Me.L_Tita.Size = New System.Drawing.Size(72, 16)
        Me.L_Tita.TabIndex = 0
        Me.L_Tita.Text = "Plano XZ"
        Me.L_Tita.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'GB_Centro
        '
        Me.GB_Centro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GB_Centro.Controls.Add(Me.NUD_Y)
        Me.GB_Centro.Controls.Add(Me.Label_Y)
        Me.GB_Centro.Controls.Add(Me.NUD_Z)
        Me.GB_Centro.Controls.Add(Me.Label_Z)
        Me.GB_Centro.Controls.Add(Me.NUD_X)
        Me.GB_Centro.Controls.Add(Me.Label_X)
        Me.GB_Centro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_Centro.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GB_Centro.Location = New System.Drawing.Point(8, 8)
        Me.GB_Centro.Name = "GB_Centro"
        Me.GB_Centro.Size = New System.Drawing.Size(272, 120)
        Me.GB_Centro.TabIndex = 0
        Me.GB_Centro.TabStop = False
        Me.GB_Centro.Text = "Centro"
        '
        'GB_Rotacion
        '
        Me.GB_Rotacion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GB_Rotacion.Controls.Add(Me.NUD_Phi)
        Me.GB_Rotacion.Controls.Add(Me.L_Phi)
        Me.GB_Rotacion.Controls.Add(Me.NUD_Tita)
        Me.GB_Rotacion.Controls.Add(Me.L_Tita)
        Me.GB_Rotacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_Rotacion.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GB_Rotacion.Location = New System.Drawing.Point(8, 144)
        Me.GB_Rotacion.Name = "GB_Rotacion"
        Me.GB_Rotacion.Size = New System.Drawing.Size(272, 88)
        Me.GB_Rotacion.TabIndex = 1
        Me.GB_Rotacion.TabStop = False
        Me.GB_Rotacion.Text = "Rotación"
        '
        'P_Fondo
        '
        Me.P_Fondo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.P_Fondo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P_Fondo.Controls.Add(Me.GB_Rotacion)
        Me.P_Fondo.Controls.Add(Me.GB_Centro)
        Me.P_Fondo.Location = New System.Drawing.Point(8, 8)
        Me.P_Fondo.Name = "P_Fondo"
        Me.P_Fondo.Size = New System.Drawing.Size(288, 240)
        Me.P_Fondo.TabIndex = 0
        '
        'FormPropCamara
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Aceptar
        Me.ClientSize = New System.Drawing.Size(306, 304)
        Me.Controls.Add(Me.P_Fondo)
        Me.Controls.Add(Me.B_Aceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPropCamara"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Propiedades de la cámara"
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Phi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Tita, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_Centro.ResumeLayout(False)
        Me.GB_Rotacion.ResumeLayout(False)
        Me.P_Fondo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
