<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAsistenteOrientacionEjes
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

    Private WithEvents B_Aceptar As System.Windows.Forms.Button
    Friend WithEvents P_Config As System.Windows.Forms.Panel
    Friend WithEvents GB_Paso1 As System.Windows.Forms.GroupBox
    Friend WithEvents B_DibujarX As System.Windows.Forms.Button
    Friend WithEvents GB_Paso2 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Normal As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Ninguna As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Fuerte As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Suave As System.Windows.Forms.RadioButton
    Private WithEvents PB As Dalnolix.GraficadorBase
    Private WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents B_DibujarY As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents B_PlanoYX As System.Windows.Forms.Button
    Friend WithEvents B_PlanoZY As System.Windows.Forms.Button
    Friend WithEvents B_PlanoZX As System.Windows.Forms.Button
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents B_Cancelar As System.Windows.Forms.Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAsistenteOrientacionEjes))
        Me.B_Aceptar = New System.Windows.Forms.Button
        Me.B_Cancelar = New System.Windows.Forms.Button
        Me.P_Config = New System.Windows.Forms.Panel
        Me.GB_Paso2 = New System.Windows.Forms.GroupBox
        Me.RB_Fuerte = New System.Windows.Forms.RadioButton
        Me.RB_Normal = New System.Windows.Forms.RadioButton
        Me.RB_Suave = New System.Windows.Forms.RadioButton
        Me.RB_Ninguna = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.B_PlanoYX = New System.Windows.Forms.Button
        Me.B_PlanoZY = New System.Windows.Forms.Button
        Me.B_PlanoZX = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.GB_Paso1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.B_DibujarY = New System.Windows.Forms.Button
        Me.B_DibujarX = New System.Windows.Forms.Button
        Me.PB = New Dalnolix.GraficadorBase
        Me.P_Config.SuspendLayout()
        Me.GB_Paso2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GB_Paso1.SuspendLayout()
        Me.SuspendLayout()
        '
        'B_Aceptar
        '
        Me.B_Aceptar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(14, 503)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(70, 30)
        Me.B_Aceptar.TabIndex = 1
        Me.B_Aceptar.Text = "Aceptar"
        '
        'B_Cancelar
        '
        Me.B_Cancelar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.B_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.B_Cancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Cancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Cancelar.Location = New System.Drawing.Point(98, 503)
        Me.B_Cancelar.Name = "B_Cancelar"
        Me.B_Cancelar.Size = New System.Drawing.Size(70, 30)
        Me.B_Cancelar.TabIndex = 2
        Me.B_Cancelar.Text = "Cancelar"
        '
        'P_Config
        '
        Me.P_Config.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P_Config.Controls.Add(Me.B_Cancelar)
        Me.P_Config.Controls.Add(Me.B_Aceptar)
        Me.P_Config.Controls.Add(Me.GB_Paso2)
        Me.P_Config.Controls.Add(Me.GroupBox1)
        Me.P_Config.Controls.Add(Me.GB_Paso1)
        Me.P_Config.Dock = System.Windows.Forms.DockStyle.Right
        Me.P_Config.Location = New System.Drawing.Point(589, 0)
        Me.P_Config.Name = "P_Config"
        Me.P_Config.Size = New System.Drawing.Size(185, 572)
        Me.P_Config.TabIndex = 5
        '
        'GB_Paso2
        '
        Me.GB_Paso2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_Paso2.Controls.Add(Me.RB_Fuerte)
        Me.GB_Paso2.Controls.Add(Me.RB_Normal)
        Me.GB_Paso2.Controls.Add(Me.RB_Suave)
        Me.GB_Paso2.Controls.Add(Me.RB_Ninguna)
        Me.GB_Paso2.Location = New System.Drawing.Point(6, 399)
        Me.GB_Paso2.Name = "GB_Paso2"
        Me.GB_Paso2.Size = New System.Drawing.Size(165, 84)
        Me.GB_Paso2.TabIndex = 5
        Me.GB_Paso2.TabStop = False
        Me.GB_Paso2.Text = "Transparencia"
        '
        'RB_Fuerte
        '
        Me.RB_Fuerte.AutoSize = True
        Me.RB_Fuerte.Location = New System.Drawing.Point(81, 49)
        Me.RB_Fuerte.Name = "RB_Fuerte"
        Me.RB_Fuerte.Size = New System.Drawing.Size(55, 17)
        Me.RB_Fuerte.TabIndex = 2
        Me.RB_Fuerte.Text = "Fuerte"
        Me.RB_Fuerte.UseVisualStyleBackColor = True
        '
        'RB_Normal
        '
        Me.RB_Normal.AutoSize = True
        Me.RB_Normal.Location = New System.Drawing.Point(10, 49)
        Me.RB_Normal.Name = "RB_Normal"
        Me.RB_Normal.Size = New System.Drawing.Size(58, 17)
        Me.RB_Normal.TabIndex = 2
        Me.RB_Normal.Text = "Normal"
        Me.RB_Normal.UseVisualStyleBackColor = True
        '
        'RB_Suave
        '
        Me.RB_Suave.AutoSize = True
        Me.RB_Suave.Location = New System.Drawing.Point(81, 26)
        Me.RB_Suave.Name = "RB_Suave"
        Me.RB_Suave.Size = New System.Drawing.Size(56, 17)
        Me.RB_Suave.TabIndex = 2
        Me.RB_Suave.Text = "Suave"
        Me.RB_Suave.UseVisualStyleBackColor = True
        '
        'RB_Ninguna
        '
        Me.RB_Ninguna.AutoSize = True
        Me.RB_Ninguna.Checked = True
        Me.RB_Ninguna.Location = New System.Drawing.Point(10, 26)
        Me.RB_Ninguna.Name = "RB_Ninguna"
        Me.RB_Ninguna.Size = New System.Drawing.Size(65, 17)
        Me.RB_Ninguna.TabIndex = 2
        Me.RB_Ninguna.TabStop = True
        Me.RB_Ninguna.Text = "Ninguna"
        Me.RB_Ninguna.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.B_PlanoYX)
        Me.GroupBox1.Controls.Add(Me.B_PlanoZY)
        Me.GroupBox1.Controls.Add(Me.B_PlanoZX)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(165, 146)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Definir Ejes 2D"
        '
        'B_PlanoYX
        '
        Me.B_PlanoYX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_PlanoYX.Location = New System.Drawing.Point(102, 99)
        Me.B_PlanoYX.Name = "B_PlanoYX"
        Me.B_PlanoYX.Size = New System.Drawing.Size(35, 27)
        Me.B_PlanoYX.TabIndex = 2
        Me.B_PlanoYX.Text = "YX"
        Me.B_PlanoYX.UseVisualStyleBackColor = True
        '
        'B_PlanoZY
        '
        Me.B_PlanoZY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_PlanoZY.Location = New System.Drawing.Point(59, 99)
        Me.B_PlanoZY.Name = "B_PlanoZY"
        Me.B_PlanoZY.Size = New System.Drawing.Size(35, 27)
        Me.B_PlanoZY.TabIndex = 2
        Me.B_PlanoZY.Text = "ZY"
        Me.B_PlanoZY.UseVisualStyleBackColor = True
        '
        'B_PlanoZX
        '
        Me.B_PlanoZX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_PlanoZX.Location = New System.Drawing.Point(18, 99)
        Me.B_PlanoZX.Name = "B_PlanoZX"
        Me.B_PlanoZX.Size = New System.Drawing.Size(35, 27)
        Me.B_PlanoZX.TabIndex = 2
        Me.B_PlanoZX.Text = "ZX"
        Me.B_PlanoZX.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(7, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 61)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Seleccione el plano correspondiente a la imagen utilizando los siguientes botones:"
        '
        'GB_Paso1
        '
        Me.GB_Paso1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GB_Paso1.Controls.Add(Me.Label1)
        Me.GB_Paso1.Controls.Add(Me.B_DibujarY)
        Me.GB_Paso1.Controls.Add(Me.B_DibujarX)
        Me.GB_Paso1.Location = New System.Drawing.Point(6, 162)
        Me.GB_Paso1.Name = "GB_Paso1"
        Me.GB_Paso1.Size = New System.Drawing.Size(165, 231)
        Me.GB_Paso1.TabIndex = 3
        Me.GB_Paso1.TabStop = False
        Me.GB_Paso1.Text = "Definir Ejes 3D"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 116)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Dibuje los ejes X y Z sobre la figura utilizando los botones. El Eje Y no es necesario por ser vertical." & vbCrLf & vbCrLf & "Se ajustarán los ejes de modo automático. En caso de no coincidir, dibuje nuevamente."
        '
        'B_DibujarY
        '
        Me.B_DibujarY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.B_DibujarY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_DibujarY.Location = New System.Drawing.Point(25, 194)
        Me.B_DibujarY.Name = "B_DibujarY"
        Me.B_DibujarY.Size = New System.Drawing.Size(112, 27)
        Me.B_DibujarY.TabIndex = 0
        Me.B_DibujarY.Text = "Dibujar Eje Z"
        Me.B_DibujarY.UseVisualStyleBackColor = True
        '
        'B_DibujarX
        '
        Me.B_DibujarX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.B_DibujarX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_DibujarX.Location = New System.Drawing.Point(25, 156)
        Me.B_DibujarX.Name = "B_DibujarX"
        Me.B_DibujarX.Size = New System.Drawing.Size(112, 27)
        Me.B_DibujarX.TabIndex = 0
        Me.B_DibujarX.Text = "Dibujar Eje X"
        Me.B_DibujarX.UseVisualStyleBackColor = True
        '
        'PB
        '
        Me.PB.ActualizarPorRegiones = True
        Me.PB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PB.Location = New System.Drawing.Point(0, 0)
        Me.PB.Name = "PB"
        Me.PB.Size = New System.Drawing.Size(589, 572)
        Me.PB.TabIndex = 6
        '
        'FormAsistenteOrientacionEjes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Cancelar
        Me.ClientSize = New System.Drawing.Size(774, 572)
        Me.Controls.Add(Me.PB)
        Me.Controls.Add(Me.P_Config)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "FormAsistenteOrientacionEjes"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Definir Ejes"
        Me.P_Config.ResumeLayout(False)
        Me.GB_Paso2.ResumeLayout(False)
        Me.GB_Paso2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GB_Paso1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
