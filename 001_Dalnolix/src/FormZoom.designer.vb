<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormZoom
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormZoom))
        Me.B_Aceptar = New System.Windows.Forms.Button()
        Me.P_Fondo = New System.Windows.Forms.Panel()
        Me.GB_EscalaDinamica = New System.Windows.Forms.GroupBox()
        Me.CB_AspectoDinamico = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_DinZ = New System.Windows.Forms.TrackBar()
        Me.TB_DinY = New System.Windows.Forms.TrackBar()
        Me.TB_DinX = New System.Windows.Forms.TrackBar()
        Me.GB_EscalaEstatica = New System.Windows.Forms.GroupBox()
        Me.CB_AspectoEstatico = New System.Windows.Forms.CheckBox()
        Me.L_EscEst_Z = New System.Windows.Forms.Label()
        Me.L_EscEst_X = New System.Windows.Forms.Label()
        Me.L_EscEst_Y = New System.Windows.Forms.Label()
        Me.TB_EstZ = New System.Windows.Forms.TrackBar()
        Me.TB_EstY = New System.Windows.Forms.TrackBar()
        Me.TB_EstX = New System.Windows.Forms.TrackBar()
        Me.P_Fondo.SuspendLayout()
        Me.GB_EscalaDinamica.SuspendLayout()
        CType(Me.TB_DinZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_DinY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_DinX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_EscalaEstatica.SuspendLayout()
        CType(Me.TB_EstZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_EstY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_EstX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(71, 446)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(80, 32)
        Me.B_Aceptar.TabIndex = 1
        Me.B_Aceptar.Text = "Cerrar"
        '
        'P_Fondo
        '
        Me.P_Fondo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.P_Fondo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P_Fondo.Controls.Add(Me.GB_EscalaDinamica)
        Me.P_Fondo.Controls.Add(Me.GB_EscalaEstatica)
        Me.P_Fondo.Location = New System.Drawing.Point(8, 8)
        Me.P_Fondo.Name = "P_Fondo"
        Me.P_Fondo.Size = New System.Drawing.Size(214, 432)
        Me.P_Fondo.TabIndex = 0
        '
        'GB_EscalaDinamica
        '
        Me.GB_EscalaDinamica.Controls.Add(Me.CB_AspectoDinamico)
        Me.GB_EscalaDinamica.Controls.Add(Me.Label1)
        Me.GB_EscalaDinamica.Controls.Add(Me.Label2)
        Me.GB_EscalaDinamica.Controls.Add(Me.Label3)
        Me.GB_EscalaDinamica.Controls.Add(Me.TB_DinZ)
        Me.GB_EscalaDinamica.Controls.Add(Me.TB_DinY)
        Me.GB_EscalaDinamica.Controls.Add(Me.TB_DinX)
        Me.GB_EscalaDinamica.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB_EscalaDinamica.Location = New System.Drawing.Point(3, 215)
        Me.GB_EscalaDinamica.Name = "GB_EscalaDinamica"
        Me.GB_EscalaDinamica.Size = New System.Drawing.Size(195, 206)
        Me.GB_EscalaDinamica.TabIndex = 1
        Me.GB_EscalaDinamica.TabStop = False
        Me.GB_EscalaDinamica.Text = "Zoom dinámico"
        '
        'CB_AspectoDinamico
        '
        Me.CB_AspectoDinamico.AutoSize = True
        Me.CB_AspectoDinamico.Checked = True
        Me.CB_AspectoDinamico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_AspectoDinamico.Location = New System.Drawing.Point(19, 19)
        Me.CB_AspectoDinamico.Name = "CB_AspectoDinamico"
        Me.CB_AspectoDinamico.Size = New System.Drawing.Size(164, 17)
        Me.CB_AspectoDinamico.TabIndex = 0
        Me.CB_AspectoDinamico.Text = "Bloquear relación de aspecto"
        Me.CB_AspectoDinamico.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(131, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Z"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(33, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "X"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(84, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Y"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_DinZ
        '
        Me.TB_DinZ.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_DinZ.Location = New System.Drawing.Point(127, 55)
        Me.TB_DinZ.Maximum = 100
        Me.TB_DinZ.Name = "TB_DinZ"
        Me.TB_DinZ.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_DinZ.Size = New System.Drawing.Size(45, 145)
        Me.TB_DinZ.TabIndex = 6
        Me.TB_DinZ.TickFrequency = 10
        Me.TB_DinZ.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_DinY
        '
        Me.TB_DinY.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_DinY.Location = New System.Drawing.Point(78, 55)
        Me.TB_DinY.Maximum = 100
        Me.TB_DinY.Name = "TB_DinY"
        Me.TB_DinY.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_DinY.Size = New System.Drawing.Size(45, 145)
        Me.TB_DinY.TabIndex = 4
        Me.TB_DinY.TickFrequency = 10
        Me.TB_DinY.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_DinX
        '
        Me.TB_DinX.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_DinX.Location = New System.Drawing.Point(29, 55)
        Me.TB_DinX.Maximum = 100
        Me.TB_DinX.Name = "TB_DinX"
        Me.TB_DinX.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_DinX.Size = New System.Drawing.Size(45, 145)
        Me.TB_DinX.TabIndex = 2
        Me.TB_DinX.TickFrequency = 10
        Me.TB_DinX.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'GB_EscalaEstatica
        '
        Me.GB_EscalaEstatica.Controls.Add(Me.CB_AspectoEstatico)
        Me.GB_EscalaEstatica.Controls.Add(Me.L_EscEst_Z)
        Me.GB_EscalaEstatica.Controls.Add(Me.L_EscEst_X)
        Me.GB_EscalaEstatica.Controls.Add(Me.L_EscEst_Y)
        Me.GB_EscalaEstatica.Controls.Add(Me.TB_EstZ)
        Me.GB_EscalaEstatica.Controls.Add(Me.TB_EstY)
        Me.GB_EscalaEstatica.Controls.Add(Me.TB_EstX)
        Me.GB_EscalaEstatica.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GB_EscalaEstatica.Location = New System.Drawing.Point(3, 3)
        Me.GB_EscalaEstatica.Name = "GB_EscalaEstatica"
        Me.GB_EscalaEstatica.Size = New System.Drawing.Size(195, 206)
        Me.GB_EscalaEstatica.TabIndex = 0
        Me.GB_EscalaEstatica.TabStop = False
        Me.GB_EscalaEstatica.Text = "Zoom estático"
        '
        'CB_AspectoEstatico
        '
        Me.CB_AspectoEstatico.AutoSize = True
        Me.CB_AspectoEstatico.Checked = True
        Me.CB_AspectoEstatico.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_AspectoEstatico.Location = New System.Drawing.Point(19, 19)
        Me.CB_AspectoEstatico.Name = "CB_AspectoEstatico"
        Me.CB_AspectoEstatico.Size = New System.Drawing.Size(164, 17)
        Me.CB_AspectoEstatico.TabIndex = 0
        Me.CB_AspectoEstatico.Text = "Bloquear relación de aspecto"
        Me.CB_AspectoEstatico.UseVisualStyleBackColor = True
        '
        'L_EscEst_Z
        '
        Me.L_EscEst_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_EscEst_Z.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_EscEst_Z.Location = New System.Drawing.Point(131, 42)
        Me.L_EscEst_Z.Name = "L_EscEst_Z"
        Me.L_EscEst_Z.Size = New System.Drawing.Size(32, 16)
        Me.L_EscEst_Z.TabIndex = 5
        Me.L_EscEst_Z.Text = "Z"
        Me.L_EscEst_Z.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_EscEst_X
        '
        Me.L_EscEst_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_EscEst_X.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_EscEst_X.Location = New System.Drawing.Point(33, 42)
        Me.L_EscEst_X.Name = "L_EscEst_X"
        Me.L_EscEst_X.Size = New System.Drawing.Size(32, 16)
        Me.L_EscEst_X.TabIndex = 1
        Me.L_EscEst_X.Text = "X"
        Me.L_EscEst_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_EscEst_Y
        '
        Me.L_EscEst_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_EscEst_Y.ForeColor = System.Drawing.Color.RoyalBlue
        Me.L_EscEst_Y.Location = New System.Drawing.Point(84, 42)
        Me.L_EscEst_Y.Name = "L_EscEst_Y"
        Me.L_EscEst_Y.Size = New System.Drawing.Size(32, 16)
        Me.L_EscEst_Y.TabIndex = 3
        Me.L_EscEst_Y.Text = "Y"
        Me.L_EscEst_Y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_EstZ
        '
        Me.TB_EstZ.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_EstZ.Location = New System.Drawing.Point(127, 55)
        Me.TB_EstZ.Maximum = 100
        Me.TB_EstZ.Name = "TB_EstZ"
        Me.TB_EstZ.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_EstZ.Size = New System.Drawing.Size(45, 145)
        Me.TB_EstZ.TabIndex = 6
        Me.TB_EstZ.TickFrequency = 10
        Me.TB_EstZ.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_EstY
        '
        Me.TB_EstY.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_EstY.Location = New System.Drawing.Point(78, 55)
        Me.TB_EstY.Maximum = 100
        Me.TB_EstY.Name = "TB_EstY"
        Me.TB_EstY.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_EstY.Size = New System.Drawing.Size(45, 145)
        Me.TB_EstY.TabIndex = 4
        Me.TB_EstY.TickFrequency = 10
        Me.TB_EstY.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'TB_EstX
        '
        Me.TB_EstX.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TB_EstX.Location = New System.Drawing.Point(29, 55)
        Me.TB_EstX.Maximum = 100
        Me.TB_EstX.Name = "TB_EstX"
        Me.TB_EstX.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TB_EstX.Size = New System.Drawing.Size(45, 145)
        Me.TB_EstX.TabIndex = 2
        Me.TB_EstX.TickFrequency = 10
        Me.TB_EstX.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'FormZoom
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Aceptar
        Me.ClientSize = New System.Drawing.Size(230, 484)
        Me.Controls.Add(Me.P_Fondo)
        Me.Controls.Add(Me.B_Aceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormZoom"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modificar zoom"
        Me.P_Fondo.ResumeLayout(False)
        Me.GB_EscalaDinamica.ResumeLayout(False)
        Me.GB_EscalaDinamica.PerformLayout()
        CType(Me.TB_DinZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_DinY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_DinX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_EscalaEstatica.ResumeLayout(False)
        Me.GB_EscalaEstatica.PerformLayout()
        CType(Me.TB_EstZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_EstY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_EstX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents B_Aceptar As System.Windows.Forms.Button
    Private WithEvents GB_EscalaEstatica As System.Windows.Forms.GroupBox
    Private WithEvents CB_AspectoEstatico As System.Windows.Forms.CheckBox
    Private WithEvents L_EscEst_Z As System.Windows.Forms.Label
    Private WithEvents L_EscEst_X As System.Windows.Forms.Label
    Private WithEvents L_EscEst_Y As System.Windows.Forms.Label
    Private WithEvents TB_EstZ As System.Windows.Forms.TrackBar
    Friend WithEvents TB_EstY As System.Windows.Forms.TrackBar
    Private WithEvents TB_EstX As System.Windows.Forms.TrackBar
    Private WithEvents GB_EscalaDinamica As System.Windows.Forms.GroupBox
    Private WithEvents CB_AspectoDinamico As System.Windows.Forms.CheckBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents TB_DinZ As System.Windows.Forms.TrackBar
    Friend WithEvents TB_DinY As System.Windows.Forms.TrackBar
    Private WithEvents TB_DinX As System.Windows.Forms.TrackBar
    Private WithEvents P_Fondo As System.Windows.Forms.Panel
End Class
