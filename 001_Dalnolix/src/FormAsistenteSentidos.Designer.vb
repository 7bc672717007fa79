<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAsistenteSentidos
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Private WithEvents B_Aceptar As System.Windows.Forms.Button
    Private WithEvents B_Cancelar As System.Windows.Forms.Button
    Private WithEvents GB_SentidoY As System.Windows.Forms.GroupBox
    Private WithEvents RB_YNeg As System.Windows.Forms.RadioButton
    Private WithEvents RB_YPos As System.Windows.Forms.RadioButton
    Private WithEvents GB_SentidoZ As System.Windows.Forms.GroupBox
    Private WithEvents RB_ZNeg As System.Windows.Forms.RadioButton
    Private WithEvents RB_Zpos As System.Windows.Forms.RadioButton
    Private WithEvents GB_SentidoX As System.Windows.Forms.GroupBox
    Private WithEvents RB_XNeg As System.Windows.Forms.RadioButton
    Private WithEvents RB_XPos As System.Windows.Forms.RadioButton
    Private WithEvents CB_AnalizarX As System.Windows.Forms.CheckBox
    Private WithEvents CB_AnalizarY As System.Windows.Forms.CheckBox
    Private WithEvents CB_AnalizarZ As System.Windows.Forms.CheckBox
    Private WithEvents GB_ValoresDefecto As System.Windows.Forms.GroupBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents RB_YAuto As System.Windows.Forms.RadioButton
    Private WithEvents RB_ZAuto As System.Windows.Forms.RadioButton
    Private WithEvents RB_XAuto As System.Windows.Forms.RadioButton
    Private WithEvents L_Nota As System.Windows.Forms.Label
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAsistenteSentidos))
        Me.B_Aceptar = New System.Windows.Forms.Button()
        Me.B_Cancelar = New System.Windows.Forms.Button()
        Me.L_Nota = New System.Windows.Forms.Label()
        Me.GB_SentidoY = New System.Windows.Forms.GroupBox()
        Me.RB_YAuto = New System.Windows.Forms.RadioButton()
        Me.RB_YNeg = New System.Windows.Forms.RadioButton()
        Me.RB_YPos = New System.Windows.Forms.RadioButton()
        Me.GB_SentidoZ = New System.Windows.Forms.GroupBox()
        Me.RB_ZAuto = New System.Windows.Forms.RadioButton()
        Me.RB_ZNeg = New System.Windows.Forms.RadioButton()
        Me.RB_Zpos = New System.Windows.Forms.RadioButton()
        Me.GB_SentidoX = New System.Windows.Forms.GroupBox()
        Me.RB_XAuto = New System.Windows.Forms.RadioButton()
        Me.RB_XNeg = New System.Windows.Forms.RadioButton()
        Me.RB_XPos = New System.Windows.Forms.RadioButton()
        Me.CB_AnalizarX = New System.Windows.Forms.CheckBox()
        Me.CB_AnalizarY = New System.Windows.Forms.CheckBox()
        Me.CB_AnalizarZ = New System.Windows.Forms.CheckBox()
        Me.GB_ValoresDefecto = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GB_SentidoY.SuspendLayout()
        Me.GB_SentidoZ.SuspendLayout()
        Me.GB_SentidoX.SuspendLayout()
        Me.GB_ValoresDefecto.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(31, 174)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(129, 35)
        Me.B_Aceptar.TabIndex = 1
        Me.B_Aceptar.Text = "Aceptar"
        '
        'B_Cancelar
        '
        Me.B_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.B_Cancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Cancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Cancelar.Location = New System.Drawing.Point(279, 174)
        Me.B_Cancelar.Name = "B_Cancelar"
        Me.B_Cancelar.Size = New System.Drawing.Size(129, 35)
        Me.B_Cancelar.TabIndex = 2
        Me.B_Cancelar.Text = "Cancelar"
        '
        'L_Nota
        '
        Me.L_Nota.Location = New System.Drawing.Point(11, 0)
        Me.L_Nota.Name = "L_Nota"
        Me.L_Nota.Size = New System.Drawing.Size(417, 58)
        Me.L_Nota.TabIndex = 0
        Me.L_Nota.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GB_SentidoY
        '
        Me.GB_SentidoY.Controls.Add(Me.RB_YAuto)
        Me.GB_SentidoY.Controls.Add(Me.RB_YNeg)
        Me.GB_SentidoY.Controls.Add(Me.RB_YPos)
        Me.GB_SentidoY.Location = New System.Drawing.Point(151, 32)
        Me.GB_SentidoY.Name = "GB_SentidoY"
        Me.GB_SentidoY.Size = New System.Drawing.Size(120, 104)
        Me.GB_SentidoY.TabIndex = 2
        Me.GB_SentidoY.TabStop = False
        '
        'RB_YAuto
        '
        Me.RB_YAuto.AutoSize = True
        Me.RB_YAuto.Checked = True
        Me.RB_YAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_YAuto.Location = New System.Drawing.Point(13, 26)
        Me.RB_YAuto.Name = "RB_YAuto"
        Me.RB_YAuto.Size = New System.Drawing.Size(87, 20)
        Me.RB_YAuto.TabIndex = 1
        Me.RB_YAuto.TabStop = True
        Me.RB_YAuto.Text = "Inteligente"
        Me.RB_YAuto.UseVisualStyleBackColor = True
        '
        'RB_YNeg
        '
        Me.RB_YNeg.AutoSize = True
        Me.RB_YNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_YNeg.Location = New System.Drawing.Point(13, 78)
        Me.RB_YNeg.Name = "RB_YNeg"
        Me.RB_YNeg.Size = New System.Drawing.Size(45, 20)
        Me.RB_YNeg.TabIndex = 3
        Me.RB_YNeg.Text = " - Y"
        Me.RB_YNeg.UseVisualStyleBackColor = True
        '
        'RB_YPos
        '
        Me.RB_YPos.AutoSize = True
        Me.RB_YPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_YPos.Location = New System.Drawing.Point(13, 52)
        Me.RB_YPos.Name = "RB_YPos"
        Me.RB_YPos.Size = New System.Drawing.Size(45, 20)
        Me.RB_YPos.TabIndex = 2
        Me.RB_YPos.Text = "+ Y"
        Me.RB_YPos.UseVisualStyleBackColor = True
        '
        'GB_SentidoZ
        '
        Me.GB_SentidoZ.Controls.Add(Me.RB_ZAuto)
        Me.GB_SentidoZ.Controls.Add(Me.RB_ZNeg)
        Me.GB_SentidoZ.Controls.Add(Me.RB_Zpos)
        Me.GB_SentidoZ.Location = New System.Drawing.Point(292, 32)
        Me.GB_SentidoZ.Name = "GB_SentidoZ"
        Me.GB_SentidoZ.Size = New System.Drawing.Size(120, 104)
        Me.GB_SentidoZ.TabIndex = 1
        Me.GB_SentidoZ.TabStop = False
        '
        'RB_ZAuto
        '
        Me.RB_ZAuto.AutoSize = True
        Me.RB_ZAuto.Checked = True
        Me.RB_ZAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_ZAuto.Location = New System.Drawing.Point(13, 26)
        Me.RB_ZAuto.Name = "RB_ZAuto"
        Me.RB_ZAuto.Size = New System.Drawing.Size(87, 20)
        Me.RB_ZAuto.TabIndex = 1
        Me.RB_ZAuto.TabStop = True
        Me.RB_ZAuto.Text = "Inteligente"
        Me.RB_ZAuto.UseVisualStyleBackColor = True
        '
        'RB_ZNeg
        '
        Me.RB_ZNeg.AutoSize = True
        Me.RB_ZNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_ZNeg.Location = New System.Drawing.Point(13, 78)
        Me.RB_ZNeg.Name = "RB_ZNeg"
        Me.RB_ZNeg.Size = New System.Drawing.Size(44, 20)
        Me.RB_ZNeg.TabIndex = 3
        Me.RB_ZNeg.Text = " - Z"
        Me.RB_ZNeg.UseVisualStyleBackColor = True
        '
        'RB_Zpos
        '
        Me.RB_Zpos.AutoSize = True
        Me.RB_Zpos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Zpos.Location = New System.Drawing.Point(13, 52)
        Me.RB_Zpos.Name = "RB_Zpos"
        Me.RB_Zpos.Size = New System.Drawing.Size(44, 20)
        Me.RB_Zpos.TabIndex = 2
        Me.RB_Zpos.Text = "+ Z"
        Me.RB_Zpos.UseVisualStyleBackColor = True
        '
        'GB_SentidoX
        '
        Me.GB_SentidoX.Controls.Add(Me.RB_XAuto)
        Me.GB_SentidoX.Controls.Add(Me.RB_XNeg)
        Me.GB_SentidoX.Controls.Add(Me.RB_XPos)
        Me.GB_SentidoX.Location = New System.Drawing.Point(10, 32)
        Me.GB_SentidoX.Name = "GB_SentidoX"
        Me.GB_SentidoX.Size = New System.Drawing.Size(120, 104)
        Me.GB_SentidoX.TabIndex = 1
        Me.GB_SentidoX.TabStop = False
        '
        'RB_XAuto
        '
        Me.RB_XAuto.AutoSize = True
        Me.RB_XAuto.Checked = True
        Me.RB_XAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_XAuto.Location = New System.Drawing.Point(13, 27)
        Me.RB_XAuto.Name = "RB_XAuto"
        Me.RB_XAuto.Size = New System.Drawing.Size(87, 20)
        Me.RB_XAuto.TabIndex = 1
        Me.RB_XAuto.TabStop = True
        Me.RB_XAuto.Text = "Inteligente"
        Me.RB_XAuto.UseVisualStyleBackColor = True
        '
        'RB_XNeg
        '
        Me.RB_XNeg.AutoSize = True
        Me.RB_XNeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_XNeg.Location = New System.Drawing.Point(13, 78)
        Me.RB_XNeg.Name = "RB_XNeg"
        Me.RB_XNeg.Size = New System.Drawing.Size(44, 20)
        Me.RB_XNeg.TabIndex = 3
        Me.RB_XNeg.Text = " - X"
        Me.RB_XNeg.UseVisualStyleBackColor = True
        '
        'RB_XPos
        '
        Me.RB_XPos.AutoSize = True
        Me.RB_XPos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_XPos.Location = New System.Drawing.Point(13, 53)
        Me.RB_XPos.Name = "RB_XPos"
        Me.RB_XPos.Size = New System.Drawing.Size(44, 20)
        Me.RB_XPos.TabIndex = 2
        Me.RB_XPos.Text = "+ X"
        Me.RB_XPos.UseVisualStyleBackColor = True
        '
        'CB_AnalizarX
        '
        Me.CB_AnalizarX.AutoSize = True
        Me.CB_AnalizarX.Checked = True
        Me.CB_AnalizarX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_AnalizarX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_AnalizarX.Location = New System.Drawing.Point(22, 32)
        Me.CB_AnalizarX.Name = "CB_AnalizarX"
        Me.CB_AnalizarX.Size = New System.Drawing.Size(95, 20)
        Me.CB_AnalizarX.TabIndex = 0
        Me.CB_AnalizarX.Text = "Dirección X"
        Me.CB_AnalizarX.UseVisualStyleBackColor = True
        '
        'CB_AnalizarY
        '
        Me.CB_AnalizarY.AutoSize = True
        Me.CB_AnalizarY.Checked = True
        Me.CB_AnalizarY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_AnalizarY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_AnalizarY.Location = New System.Drawing.Point(164, 32)
        Me.CB_AnalizarY.Name = "CB_AnalizarY"
        Me.CB_AnalizarY.Size = New System.Drawing.Size(96, 20)
        Me.CB_AnalizarY.TabIndex = 0
        Me.CB_AnalizarY.Text = "Dirección Y"
        Me.CB_AnalizarY.UseVisualStyleBackColor = True
        '
        'CB_AnalizarZ
        '
        Me.CB_AnalizarZ.AutoSize = True
        Me.CB_AnalizarZ.Checked = True
        Me.CB_AnalizarZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_AnalizarZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_AnalizarZ.Location = New System.Drawing.Point(305, 32)
        Me.CB_AnalizarZ.Name = "CB_AnalizarZ"
        Me.CB_AnalizarZ.Size = New System.Drawing.Size(95, 20)
        Me.CB_AnalizarZ.TabIndex = 0
        Me.CB_AnalizarZ.Text = "Dirección Z"
        Me.CB_AnalizarZ.UseVisualStyleBackColor = True
        '
        'GB_ValoresDefecto
        '
        Me.GB_ValoresDefecto.Controls.Add(Me.CB_AnalizarX)
        Me.GB_ValoresDefecto.Controls.Add(Me.CB_AnalizarY)
        Me.GB_ValoresDefecto.Controls.Add(Me.CB_AnalizarZ)
        Me.GB_ValoresDefecto.Controls.Add(Me.GB_SentidoZ)
        Me.GB_ValoresDefecto.Controls.Add(Me.GB_SentidoY)
        Me.GB_ValoresDefecto.Controls.Add(Me.GB_SentidoX)
        Me.GB_ValoresDefecto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GB_ValoresDefecto.Location = New System.Drawing.Point(5, 12)
        Me.GB_ValoresDefecto.Name = "GB_ValoresDefecto"
        Me.GB_ValoresDefecto.Size = New System.Drawing.Size(422, 148)
        Me.GB_ValoresDefecto.TabIndex = 0
        Me.GB_ValoresDefecto.TabStop = False
        Me.GB_ValoresDefecto.Text = "Configurar direcciones de medicion "
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.L_Nota)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 233)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(439, 59)
        Me.Panel1.TabIndex = 3
        '
        'FormAsistenteSentidos
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Cancelar
        Me.ClientSize = New System.Drawing.Size(439, 292)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GB_ValoresDefecto)
        Me.Controls.Add(Me.B_Cancelar)
        Me.Controls.Add(Me.B_Aceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAsistenteSentidos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuración automática de direcciones de medición"
        Me.GB_SentidoY.ResumeLayout(False)
        Me.GB_SentidoY.PerformLayout()
        Me.GB_SentidoZ.ResumeLayout(False)
        Me.GB_SentidoZ.PerformLayout()
        Me.GB_SentidoX.ResumeLayout(False)
        Me.GB_SentidoX.PerformLayout()
        Me.GB_ValoresDefecto.ResumeLayout(False)
        Me.GB_ValoresDefecto.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
