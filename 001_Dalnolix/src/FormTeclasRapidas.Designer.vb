<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTeclasRapidas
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
    Private WithEvents B_Cerrar As System.Windows.Forms.Button
    Private WithEvents LV_Teclas As System.Windows.Forms.ListView
    Private WithEvents CH_Tecla As System.Windows.Forms.ColumnHeader
    Private WithEvents CH_Accion As System.Windows.Forms.ColumnHeader
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.B_Cerrar = New System.Windows.Forms.Button
        Me.LV_Teclas = New System.Windows.Forms.ListView
        Me.CH_Tecla = New System.Windows.Forms.ColumnHeader
        Me.CH_Accion = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'LV_Teclas
        '
        Me.LV_Teclas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH_Tecla, Me.CH_Accion})
        Me.LV_Teclas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_Teclas.FullRowSelect = True
        Me.LV_Teclas.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LV_Teclas.Items.AddRange(New System.Windows.Forms.ListViewItem() { _
            New System.Windows.Forms.ListViewItem(New String() {"R", "Modo Rotar: arrastrar para girar la figura"}), _
            New System.Windows.Forms.ListViewItem(New String() {"T", "Modo Trasladar: arrastrar para desplazar la figura"}), _
            New System.Windows.Forms.ListViewItem(New String() {"S", "Modo Seleccionar: clic, Shift + clic o recuadro"}), _
            New System.Windows.Forms.ListViewItem(New String() {"D", "Modo Dibujar: arrastrar para crear vínculos"}), _
            New System.Windows.Forms.ListViewItem(New String() {"M", "Modo Mover: arrastrar puntos o vínculos"}), _
            New System.Windows.Forms.ListViewItem(New String() {"Esc", "Cancela el dibujo o el movimiento; reinicia la numeración"}), _
            New System.Windows.Forms.ListViewItem(New String() {"Flechas", "Punto siguiente o anterior; en pausa, avanza o retrocede la animación"}), _
            New System.Windows.Forms.ListViewItem(New String() {"X, Y, Z", "Cambia el sentido de medición de los puntos seleccionados"}), _
            New System.Windows.Forms.ListViewItem(New String() {"Supr", "Elimina los puntos o el vínculo seleccionados"}), _
            New System.Windows.Forms.ListViewItem(New String() {"Shift", "Mantener para agregar puntos a la selección"}), _
            New System.Windows.Forms.ListViewItem(New String() {"Rueda", "Zoom; durante la animación, amplitud del movimiento"}), _
            New System.Windows.Forms.ListViewItem(New String() {"Clic derecho", "Menú del punto, del vínculo, de la etiqueta o del fondo"})})
        Me.LV_Teclas.Location = New System.Drawing.Point(12, 12)
        Me.LV_Teclas.MultiSelect = False
        Me.LV_Teclas.Name = "LV_Teclas"
        Me.LV_Teclas.Size = New System.Drawing.Size(520, 262)
        Me.LV_Teclas.TabIndex = 1
        Me.LV_Teclas.View = System.Windows.Forms.View.Details
        '
        'CH_Tecla
        '
        Me.CH_Tecla.Text = "Tecla"
        Me.CH_Tecla.Width = 100
        '
        'CH_Accion
        '
        Me.CH_Accion.Text = "Acción"
        Me.CH_Accion.Width = 410
        '
        'B_Cerrar
        '
        Me.B_Cerrar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Cerrar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Cerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Cerrar.Location = New System.Drawing.Point(232, 286)
        Me.B_Cerrar.Name = "B_Cerrar"
        Me.B_Cerrar.Size = New System.Drawing.Size(80, 30)
        Me.B_Cerrar.TabIndex = 0
        Me.B_Cerrar.Text = "Cerrar"
        '
        'FormTeclasRapidas
        '
        Me.AcceptButton = Me.B_Cerrar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Cerrar
        Me.ClientSize = New System.Drawing.Size(544, 328)
        Me.Controls.Add(Me.LV_Teclas)
        Me.Controls.Add(Me.B_Cerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTeclasRapidas"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Teclas Rápidas"
        Me.ResumeLayout(False)

    End Sub
End Class
