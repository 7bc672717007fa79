<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCartelAviso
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCartelAviso))
        Me.B_Aceptar = New System.Windows.Forms.Button
        Me.CB_NoMostrarMas = New System.Windows.Forms.CheckBox
        Me.L = New System.Windows.Forms.Label
        Me.PB_Imagen = New System.Windows.Forms.PictureBox
        CType(Me.PB_Imagen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(173, 129)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(93, 27)
        Me.B_Aceptar.TabIndex = 1
        Me.B_Aceptar.Text = "Aceptar"
        '
        'CB_NoMostrarMas
        '
        Me.CB_NoMostrarMas.AutoSize = True
        Me.CB_NoMostrarMas.Location = New System.Drawing.Point(12, 169)
        Me.CB_NoMostrarMas.Name = "CB_NoMostrarMas"
        Me.CB_NoMostrarMas.Size = New System.Drawing.Size(190, 17)
        Me.CB_NoMostrarMas.TabIndex = 2
        Me.CB_NoMostrarMas.Text = "No mostrar este mensaje de nuevo"
        Me.CB_NoMostrarMas.UseVisualStyleBackColor = True
        '
        'L
        '
        Me.L.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L.Location = New System.Drawing.Point(76, 12)
        Me.L.Name = "L"
        Me.L.Size = New System.Drawing.Size(351, 100)
        Me.L.TabIndex = 3
        Me.L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_Imagen
        '
        Me.PB_Imagen.BackgroundImage = Global.Dalnolix.My.Resources.Resources.Messagebox_info
        Me.PB_Imagen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PB_Imagen.Location = New System.Drawing.Point(12, 12)
        Me.PB_Imagen.Name = "PB_Imagen"
        Me.PB_Imagen.Size = New System.Drawing.Size(58, 100)
        Me.PB_Imagen.TabIndex = 4
        Me.PB_Imagen.TabStop = False
        '
        'FormCartelAviso
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(439, 198)
        Me.Controls.Add(Me.PB_Imagen)
        Me.Controls.Add(Me.L)
        Me.Controls.Add(Me.CB_NoMostrarMas)
        Me.Controls.Add(Me.B_Aceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCartelAviso"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Aviso de MAINTraq ODS"
        CType(Me.PB_Imagen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents B_Aceptar As System.Windows.Forms.Button
    Friend WithEvents CB_NoMostrarMas As System.Windows.Forms.CheckBox
    Friend WithEvents L As System.Windows.Forms.Label
    Friend WithEvents PB_Imagen As System.Windows.Forms.PictureBox
End Class
