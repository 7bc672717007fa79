<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPropMedicion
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
    Private WithEvents L_Nombre As System.Windows.Forms.Label
    Private WithEvents L_Fecha As System.Windows.Forms.Label
    Private WithEvents L_CPM As System.Windows.Forms.Label
    Private WithEvents L_Comentarios As System.Windows.Forms.Label
    Private WithEvents TB_Nombre As System.Windows.Forms.TextBox
    Private WithEvents TB_Fecha As System.Windows.Forms.TextBox
    Private WithEvents TB_CPM As System.Windows.Forms.TextBox
    Private WithEvents TB_Comentarios As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.B_Aceptar = New System.Windows.Forms.Button
        Me.B_Cancelar = New System.Windows.Forms.Button
        Me.L_Nombre = New System.Windows.Forms.Label
        Me.L_Fecha = New System.Windows.Forms.Label
        Me.L_CPM = New System.Windows.Forms.Label
        Me.L_Comentarios = New System.Windows.Forms.Label
        Me.TB_Nombre = New System.Windows.Forms.TextBox
        Me.TB_Fecha = New System.Windows.Forms.TextBox
        Me.TB_CPM = New System.Windows.Forms.TextBox
        Me.TB_Comentarios = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'L_Nombre
        '
        Me.L_Nombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Nombre.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Nombre.Location = New System.Drawing.Point(12, 15)
        Me.L_Nombre.Name = "L_Nombre"
        Me.L_Nombre.Size = New System.Drawing.Size(90, 16)
        Me.L_Nombre.Text = "Nombre"
        '
        'TB_Nombre
        '
        Me.TB_Nombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Nombre.Location = New System.Drawing.Point(108, 12)
        Me.TB_Nombre.MaxLength = 32
        Me.TB_Nombre.Name = "TB_Nombre"
        Me.TB_Nombre.Size = New System.Drawing.Size(240, 22)
        Me.TB_Nombre.TabIndex = 0
        '
        'L_Fecha
        '
        Me.L_Fecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Fecha.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Fecha.Location = New System.Drawing.Point(12, 47)
        Me.L_Fecha.Name = "L_Fecha"
        Me.L_Fecha.Size = New System.Drawing.Size(90, 16)
        Me.L_Fecha.Text = "Fecha"
        '
        'TB_Fecha
        '
        Me.TB_Fecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Fecha.Location = New System.Drawing.Point(108, 44)
        Me.TB_Fecha.Name = "TB_Fecha"
        Me.TB_Fecha.ReadOnly = True
        Me.TB_Fecha.Size = New System.Drawing.Size(240, 22)
        Me.TB_Fecha.TabStop = False
        '
        'L_CPM
        '
        Me.L_CPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CPM.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_CPM.Location = New System.Drawing.Point(12, 79)
        Me.L_CPM.Name = "L_CPM"
        Me.L_CPM.Size = New System.Drawing.Size(90, 16)
        Me.L_CPM.Text = "CPM"
        '
        'TB_CPM
        '
        Me.TB_CPM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_CPM.Location = New System.Drawing.Point(108, 76)
        Me.TB_CPM.Name = "TB_CPM"
        Me.TB_CPM.ReadOnly = True
        Me.TB_CPM.Size = New System.Drawing.Size(240, 22)
        Me.TB_CPM.TabStop = False
        '
        'L_Comentarios
        '
        Me.L_Comentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Comentarios.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_Comentarios.Location = New System.Drawing.Point(12, 111)
        Me.L_Comentarios.Name = "L_Comentarios"
        Me.L_Comentarios.Size = New System.Drawing.Size(90, 16)
        Me.L_Comentarios.Text = "Comentarios"
        '
        'TB_Comentarios
        '
        Me.TB_Comentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Comentarios.Location = New System.Drawing.Point(108, 108)
        Me.TB_Comentarios.Multiline = True
        Me.TB_Comentarios.Name = "TB_Comentarios"
        Me.TB_Comentarios.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TB_Comentarios.Size = New System.Drawing.Size(240, 90)
        Me.TB_Comentarios.TabIndex = 1
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(88, 214)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(80, 30)
        Me.B_Aceptar.TabIndex = 2
        Me.B_Aceptar.Text = "Aceptar"
        '
        'B_Cancelar
        '
        Me.B_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.B_Cancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Cancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Cancelar.Location = New System.Drawing.Point(192, 214)
        Me.B_Cancelar.Name = "B_Cancelar"
        Me.B_Cancelar.Size = New System.Drawing.Size(80, 30)
        Me.B_Cancelar.TabIndex = 3
        Me.B_Cancelar.Text = "Cancelar"
        '
        'FormPropMedicion
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Cancelar
        Me.ClientSize = New System.Drawing.Size(360, 256)
        Me.Controls.Add(Me.L_Nombre)
        Me.Controls.Add(Me.TB_Nombre)
        Me.Controls.Add(Me.L_Fecha)
        Me.Controls.Add(Me.TB_Fecha)
        Me.Controls.Add(Me.L_CPM)
        Me.Controls.Add(Me.TB_CPM)
        Me.Controls.Add(Me.L_Comentarios)
        Me.Controls.Add(Me.TB_Comentarios)
        Me.Controls.Add(Me.B_Aceptar)
        Me.Controls.Add(Me.B_Cancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPropMedicion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Propiedades de la medición"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
