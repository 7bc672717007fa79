<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCambiarNumeroDePunto
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCambiarNumeroDePunto))
        Me.Label_Titulo = New System.Windows.Forms.Label
        Me.B_Aceptar = New System.Windows.Forms.Button
        Me.B_Cancelar = New System.Windows.Forms.Button
        Me.TB_Numero = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label_Titulo
        '
        Me.Label_Titulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Titulo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_Titulo.Location = New System.Drawing.Point(29, 57)
        Me.Label_Titulo.Name = "Label_Titulo"
        Me.Label_Titulo.Size = New System.Drawing.Size(65, 22)
        Me.Label_Titulo.TabIndex = 0
        Me.Label_Titulo.Text = "Número"
        Me.Label_Titulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_Aceptar
        '
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(24, 142)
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
        Me.B_Cancelar.Location = New System.Drawing.Point(136, 142)
        Me.B_Cancelar.Name = "B_Cancelar"
        Me.B_Cancelar.Size = New System.Drawing.Size(80, 30)
        Me.B_Cancelar.TabIndex = 3
        Me.B_Cancelar.Text = "Cancelar"
        '
        'TB_Numero
        '
        Me.TB_Numero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Numero.Location = New System.Drawing.Point(101, 57)
        Me.TB_Numero.MaxLength = 10
        Me.TB_Numero.Name = "TB_Numero"
        Me.TB_Numero.Size = New System.Drawing.Size(115, 22)
        Me.TB_Numero.TabIndex = 1
        Me.TB_Numero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FormCambiarNumeroDePunto
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Cancelar
        Me.ClientSize = New System.Drawing.Size(234, 184)
        Me.Controls.Add(Me.TB_Numero)
        Me.Controls.Add(Me.B_Cancelar)
        Me.Controls.Add(Me.B_Aceptar)
        Me.Controls.Add(Me.Label_Titulo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCambiarNumeroDePunto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cambiar numero de punto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Label_Titulo As System.Windows.Forms.Label
    Private WithEvents B_Aceptar As System.Windows.Forms.Button
    Private WithEvents TB_Numero As System.Windows.Forms.TextBox
    Private WithEvents B_Cancelar As System.Windows.Forms.Button
End Class
