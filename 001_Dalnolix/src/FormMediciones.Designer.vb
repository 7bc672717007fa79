<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMediciones
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMediciones))
        Me.LV_Mediciones = New System.Windows.Forms.ListView()
        Me.CH_Nombre = New System.Windows.Forms.ColumnHeader()
        Me.CH_Fecha = New System.Windows.Forms.ColumnHeader()
        Me.CH_RPM = New System.Windows.Forms.ColumnHeader()
        Me.Ilist = New System.Windows.Forms.ImageList(Me.components)
        Me.P_Fondo = New System.Windows.Forms.Panel()
        Me.B_Agregar = New System.Windows.Forms.Button()
        Me.B_Eliminar = New System.Windows.Forms.Button()
        Me.B_Cerrar = New System.Windows.Forms.Button()
        Me.CM = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CM_Agregar = New System.Windows.Forms.ToolStripMenuItem()
        Me.CM_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CM_Eliminar = New System.Windows.Forms.ToolStripMenuItem()
        Me.CM_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CM_Propiedades = New System.Windows.Forms.ToolStripMenuItem()
        Me.B_Propiedades = New System.Windows.Forms.Button()
        Me.P_Fondo.SuspendLayout()
        Me.CM.SuspendLayout()
        Me.SuspendLayout()
        '
        'LV_Mediciones
        '
        Me.LV_Mediciones.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CH_Nombre, Me.CH_Fecha, Me.CH_RPM})
        Me.LV_Mediciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LV_Mediciones.FullRowSelect = True
        Me.LV_Mediciones.GridLines = True
        Me.LV_Mediciones.LargeImageList = Me.Ilist
        Me.LV_Mediciones.Location = New System.Drawing.Point(10, 10)
        Me.LV_Mediciones.MultiSelect = False
        Me.LV_Mediciones.Name = "LV_Mediciones"
        Me.LV_Mediciones.Size = New System.Drawing.Size(578, 383)
        Me.LV_Mediciones.SmallImageList = Me.Ilist
        Me.LV_Mediciones.TabIndex = 0
        Me.LV_Mediciones.UseCompatibleStateImageBehavior = False
        Me.LV_Mediciones.View = System.Windows.Forms.View.Details
        '
        'CH_Nombre
        '
        Me.CH_Nombre.Text = "Nombre"
        Me.CH_Nombre.Width = 240
        '
        'CH_Fecha
        '
        Me.CH_Fecha.Text = "Fecha"
        Me.CH_Fecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CH_Fecha.Width = 180
        '
        'CH_RPM
        '
        Me.CH_RPM.Text = "Frecuencia [CPM]"
        Me.CH_RPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CH_RPM.Width = 130
        '
        'Ilist
        '
        Me.Ilist.ImageStream = CType(resources.GetObject("Ilist.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Ilist.TransparentColor = System.Drawing.Color.Transparent
        Me.Ilist.Images.SetKeyName(0, "Dalnolix logo2.ico")
        '
        'P_Fondo
        '
        Me.P_Fondo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P_Fondo.Controls.Add(Me.LV_Mediciones)
        Me.P_Fondo.Dock = System.Windows.Forms.DockStyle.Top
        Me.P_Fondo.Location = New System.Drawing.Point(0, 0)
        Me.P_Fondo.Name = "P_Fondo"
        Me.P_Fondo.Size = New System.Drawing.Size(602, 400)
        Me.P_Fondo.TabIndex = 1
        '
        'B_Agregar
        '
        Me.B_Agregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Agregar.Location = New System.Drawing.Point(134, 414)
        Me.B_Agregar.Name = "B_Agregar"
        Me.B_Agregar.Size = New System.Drawing.Size(80, 30)
        Me.B_Agregar.TabIndex = 2
        Me.B_Agregar.Text = "Agregar"
        Me.B_Agregar.UseVisualStyleBackColor = True
        '
        'B_Eliminar
        '
        Me.B_Eliminar.Enabled = False
        Me.B_Eliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Eliminar.Location = New System.Drawing.Point(254, 414)
        Me.B_Eliminar.Name = "B_Eliminar"
        Me.B_Eliminar.Size = New System.Drawing.Size(80, 30)
        Me.B_Eliminar.TabIndex = 2
        Me.B_Eliminar.Text = "Eliminar"
        Me.B_Eliminar.UseVisualStyleBackColor = True
        '
        'B_Cerrar
        '
        Me.B_Cerrar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Cerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Cerrar.Location = New System.Drawing.Point(510, 414)
        Me.B_Cerrar.Name = "B_Cerrar"
        Me.B_Cerrar.Size = New System.Drawing.Size(80, 30)
        Me.B_Cerrar.TabIndex = 2
        Me.B_Cerrar.Text = "Cerrar"
        Me.B_Cerrar.UseVisualStyleBackColor = True
        '
        'CM
        '
        Me.CM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CM_Agregar, Me.CM_Sep1, Me.CM_Eliminar, Me.CM_Sep2, Me.CM_Propiedades})
        Me.CM.Name = "CM"
        Me.CM.Size = New System.Drawing.Size(140, 82)
        Me.CM.Text = "A"
        '
        'CM_Agregar
        '
        Me.CM_Agregar.Name = "CM_Agregar"
        Me.CM_Agregar.Size = New System.Drawing.Size(139, 22)
        Me.CM_Agregar.Text = "Agregar"
        '
        'CM_Sep1
        '
        Me.CM_Sep1.Name = "CM_Sep1"
        Me.CM_Sep1.Size = New System.Drawing.Size(136, 6)
        '
        'CM_Eliminar
        '
        Me.CM_Eliminar.Name = "CM_Eliminar"
        Me.CM_Eliminar.Size = New System.Drawing.Size(139, 22)
        Me.CM_Eliminar.Text = "Eliminar"
        '
        'CM_Sep2
        '
        Me.CM_Sep2.Name = "CM_Sep2"
        Me.CM_Sep2.Size = New System.Drawing.Size(136, 6)
        '
        'CM_Propiedades
        '
        Me.CM_Propiedades.Name = "CM_Propiedades"
        Me.CM_Propiedades.Size = New System.Drawing.Size(139, 22)
        Me.CM_Propiedades.Text = "Propiedades"
        '
        'B_Propiedades
        '
        Me.B_Propiedades.Enabled = False
        Me.B_Propiedades.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Propiedades.Location = New System.Drawing.Point(12, 414)
        Me.B_Propiedades.Name = "B_Propiedades"
        Me.B_Propiedades.Size = New System.Drawing.Size(101, 30)
        Me.B_Propiedades.TabIndex = 3
        Me.B_Propiedades.Text = "Propiedades"
        Me.B_Propiedades.UseVisualStyleBackColor = True
        '
        'FormMediciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.B_Cerrar
        Me.ClientSize = New System.Drawing.Size(602, 456)
        Me.Controls.Add(Me.P_Fondo)
        Me.Controls.Add(Me.B_Cerrar)
        Me.Controls.Add(Me.B_Propiedades)
        Me.Controls.Add(Me.B_Eliminar)
        Me.Controls.Add(Me.B_Agregar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMediciones"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Administrar mediciones"
        Me.P_Fondo.ResumeLayout(False)
        Me.CM.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents P_Fondo As System.Windows.Forms.Panel
    Friend WithEvents B_Agregar As System.Windows.Forms.Button
    Friend WithEvents B_Eliminar As System.Windows.Forms.Button
    Friend WithEvents B_Cerrar As System.Windows.Forms.Button
    Friend WithEvents Ilist As System.Windows.Forms.ImageList
    Friend WithEvents CM As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CM_Agregar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CM_Eliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CM_Sep1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents CH_Nombre As System.Windows.Forms.ColumnHeader
    Private WithEvents CH_Fecha As System.Windows.Forms.ColumnHeader
    Private WithEvents CH_RPM As System.Windows.Forms.ColumnHeader
    Private WithEvents LV_Mediciones As System.Windows.Forms.ListView
    Friend WithEvents CM_Propiedades As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CM_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents B_Propiedades As System.Windows.Forms.Button
End Class
