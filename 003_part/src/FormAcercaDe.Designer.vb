Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAcercaDe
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

    'Nota: el siguiente procedimiento es requerido por el Diseñador de Windows Forms
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAcercaDe))
        Me.L_Descripcion = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.ButtonSalir = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.L_MAINTraq = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'L_Descripcion
        '
        Me.L_Descripcion.BackColor = System.Drawing.Color.Transparent
        Me.L_Descripcion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_Descripcion.ForeColor = System.Drawing.Color.DimGray
        Me.L_Descripcion.Location = New System.Drawing.Point(64, 88)
        Me.L_Descripcion.Name = "L_Descripcion"
        Me.L_Descripcion.Size = New System.Drawing.Size(152, 16)
        Me.L_Descripcion.TabIndex = 3
        Me.L_Descripcion.Text = "MAINTraq ODS"
        '
        'LabelVersion
        '
        Me.LabelVersion.BackColor = System.Drawing.Color.Transparent
        Me.LabelVersion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersion.ForeColor = System.Drawing.Color.DimGray
        Me.LabelVersion.Location = New System.Drawing.Point(64, 112)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(152, 16)
        Me.LabelVersion.TabIndex = 4
        Me.LabelVersion.Text = "Versión:     2.0"
        '
        'ButtonSalir
        '
        Me.ButtonSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonSalir.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSalir.Location = New System.Drawing.Point(400, 184)
        Me.ButtonSalir.Name = "ButtonSalir"
        Me.ButtonSalir.Size = New System.Drawing.Size(54, 24)
        Me.ButtonSalir.TabIndex = 0
        Me.ButtonSalir.Text = "&Cerrar"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(344, 240)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(120, 16)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.proveedor.example"
        '
        'L_MAINTraq
        '
        Me.L_MAINTraq.BackColor = System.Drawing.Color.Transparent
        Me.L_MAINTraq.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_MAINTraq.ForeColor = System.Drawing.Color.DimGray
        Me.L_MAINTraq.Location = New System.Drawing.Point(320, 8)
        Me.L_MAINTraq.Name = "L_MAINTraq"
        Me.L_MAINTraq.Size = New System.Drawing.Size(136, 16)
        Me.L_MAINTraq.TabIndex = 2
        Me.L_MAINTraq.Text = "MAINTraq ODS"
        '
        'FormAcercaDe
        '
        Me.AcceptButton = Me.ButtonSalir
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.ButtonSalir
        Me.ClientSize = New System.Drawing.Size(474, 256)
        Me.Controls.Add(Me.L_MAINTraq)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.ButtonSalir)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.L_Descripcion)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormAcercaDe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FormAcercaDe"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ButtonSalir As System.Windows.Forms.Button
    Private WithEvents LabelVersion As System.Windows.Forms.Label
    Private WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Private WithEvents L_Descripcion As System.Windows.Forms.Label
    Private WithEvents L_MAINTraq As System.Windows.Forms.Label

End Class
