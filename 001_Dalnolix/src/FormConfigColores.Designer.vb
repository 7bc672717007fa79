<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfigColores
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
    Private WithEvents P_Fondo As System.Windows.Forms.Panel
    Private WithEvents Label_X As System.Windows.Forms.Label
    Private WithEvents B_EditorVinculos As System.Windows.Forms.Button
    Private WithEvents B_PuntoSeleccionado As System.Windows.Forms.Button
    Private WithEvents B_DiagramaEstatico As System.Windows.Forms.Button
    Private WithEvents B_Diagrama As System.Windows.Forms.Button
    Private WithEvents B_SentidosMedicion As System.Windows.Forms.Button
    Private WithEvents B_RefPuntos As System.Windows.Forms.Button
    Private WithEvents B_Puntos As System.Windows.Forms.Button
    Private WithEvents B_TextoEjes As System.Windows.Forms.Button
    Private WithEvents B_Etiquetas As System.Windows.Forms.Button
    Private WithEvents B_FondoEtiquetas As System.Windows.Forms.Button
    Private WithEvents PB_Etiquetas As System.Windows.Forms.PictureBox
    Private WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents PB_FondoEtiquetas As System.Windows.Forms.PictureBox
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Private WithEvents B_Cancelar As System.Windows.Forms.Button
    Private WithEvents B_Ejes As System.Windows.Forms.Button
    Private WithEvents B_EditarFondo As System.Windows.Forms.Button
    Private WithEvents PB_Sentido As System.Windows.Forms.PictureBox
    Private WithEvents PB_Diagrama As System.Windows.Forms.PictureBox
    Private WithEvents PB_DiagramaEstatico As System.Windows.Forms.PictureBox
    Private WithEvents PB_PuntoSeleccionado As System.Windows.Forms.PictureBox
    Private WithEvents PB_EditorVinculos As System.Windows.Forms.PictureBox
    Private WithEvents PB_RefPuntos As System.Windows.Forms.PictureBox
    Private WithEvents PB_Puntos As System.Windows.Forms.PictureBox
    Private WithEvents PB_TextoEjes As System.Windows.Forms.PictureBox
    Private WithEvents PB_Ejes As System.Windows.Forms.PictureBox
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents PB_ColorFondo As System.Windows.Forms.PictureBox
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConfigColores))
        Me.B_Aceptar = New System.Windows.Forms.Button
        Me.P_Fondo = New System.Windows.Forms.Panel
        Me.B_Etiquetas = New System.Windows.Forms.Button
        Me.B_EditorVinculos = New System.Windows.Forms.Button
        Me.B_FondoEtiquetas = New System.Windows.Forms.Button
        Me.B_PuntoSeleccionado = New System.Windows.Forms.Button
        Me.B_DiagramaEstatico = New System.Windows.Forms.Button
        Me.B_Diagrama = New System.Windows.Forms.Button
        Me.B_SentidosMedicion = New System.Windows.Forms.Button
        Me.B_RefPuntos = New System.Windows.Forms.Button
        Me.B_Puntos = New System.Windows.Forms.Button
        Me.B_TextoEjes = New System.Windows.Forms.Button
        Me.B_Ejes = New System.Windows.Forms.Button
        Me.PB_Etiquetas = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.PB_EditorVinculos = New System.Windows.Forms.PictureBox
        Me.PB_FondoEtiquetas = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.PB_PuntoSeleccionado = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.PB_DiagramaEstatico = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.PB_Diagrama = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.PB_Sentido = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PB_RefPuntos = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PB_Puntos = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PB_TextoEjes = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PB_Ejes = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PB_ColorFondo = New System.Windows.Forms.PictureBox
        Me.Label_X = New System.Windows.Forms.Label
        Me.B_EditarFondo = New System.Windows.Forms.Button
        Me.B_Cancelar = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.P_Fondo.SuspendLayout()
        CType(Me.PB_Etiquetas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_EditorVinculos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_FondoEtiquetas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_PuntoSeleccionado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_DiagramaEstatico, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Diagrama, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Sentido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_RefPuntos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Puntos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_TextoEjes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Ejes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_ColorFondo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'B_Aceptar
        '
        Me.B_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_Aceptar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Aceptar.Location = New System.Drawing.Point(32, 420)
        Me.B_Aceptar.Name = "B_Aceptar"
        Me.B_Aceptar.Size = New System.Drawing.Size(96, 32)
        Me.B_Aceptar.TabIndex = 7
        Me.B_Aceptar.Text = "Aceptar"
        '
        'P_Fondo
        '
        Me.P_Fondo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.P_Fondo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P_Fondo.Controls.Add(Me.B_Etiquetas)
        Me.P_Fondo.Controls.Add(Me.B_EditorVinculos)
        Me.P_Fondo.Controls.Add(Me.B_FondoEtiquetas)
        Me.P_Fondo.Controls.Add(Me.B_PuntoSeleccionado)
        Me.P_Fondo.Controls.Add(Me.B_DiagramaEstatico)
        Me.P_Fondo.Controls.Add(Me.B_Diagrama)
        Me.P_Fondo.Controls.Add(Me.B_SentidosMedicion)
        Me.P_Fondo.Controls.Add(Me.B_RefPuntos)
        Me.P_Fondo.Controls.Add(Me.B_Puntos)
        Me.P_Fondo.Controls.Add(Me.B_TextoEjes)
        Me.P_Fondo.Controls.Add(Me.B_Ejes)
        Me.P_Fondo.Controls.Add(Me.PB_Etiquetas)
        Me.P_Fondo.Controls.Add(Me.Label11)
        Me.P_Fondo.Controls.Add(Me.PB_EditorVinculos)
        Me.P_Fondo.Controls.Add(Me.PB_FondoEtiquetas)
        Me.P_Fondo.Controls.Add(Me.Label5)
        Me.P_Fondo.Controls.Add(Me.Label10)
        Me.P_Fondo.Controls.Add(Me.PB_PuntoSeleccionado)
        Me.P_Fondo.Controls.Add(Me.Label6)
        Me.P_Fondo.Controls.Add(Me.PB_DiagramaEstatico)
        Me.P_Fondo.Controls.Add(Me.Label7)
        Me.P_Fondo.Controls.Add(Me.PB_Diagrama)
        Me.P_Fondo.Controls.Add(Me.Label8)
        Me.P_Fondo.Controls.Add(Me.PB_Sentido)
        Me.P_Fondo.Controls.Add(Me.Label9)
        Me.P_Fondo.Controls.Add(Me.PB_RefPuntos)
        Me.P_Fondo.Controls.Add(Me.Label4)
        Me.P_Fondo.Controls.Add(Me.PB_Puntos)
        Me.P_Fondo.Controls.Add(Me.Label3)
        Me.P_Fondo.Controls.Add(Me.PB_TextoEjes)
        Me.P_Fondo.Controls.Add(Me.Label2)
        Me.P_Fondo.Controls.Add(Me.PB_Ejes)
        Me.P_Fondo.Controls.Add(Me.Label1)
        Me.P_Fondo.Controls.Add(Me.PB_ColorFondo)
        Me.P_Fondo.Controls.Add(Me.Label_X)
        Me.P_Fondo.Controls.Add(Me.B_EditarFondo)
        Me.P_Fondo.Location = New System.Drawing.Point(8, 8)
        Me.P_Fondo.Name = "P_Fondo"
        Me.P_Fondo.Size = New System.Drawing.Size(304, 398)
        Me.P_Fondo.TabIndex = 18
        '
        'B_Etiquetas
        '
        Me.B_Etiquetas.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Etiquetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Etiquetas.Location = New System.Drawing.Point(240, 360)
        Me.B_Etiquetas.Name = "B_Etiquetas"
        Me.B_Etiquetas.Size = New System.Drawing.Size(48, 24)
        Me.B_Etiquetas.TabIndex = 33
        Me.B_Etiquetas.Text = "Cambiar"
        '
        'B_EditorVinculos
        '
        Me.B_EditorVinculos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_EditorVinculos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_EditorVinculos.Location = New System.Drawing.Point(240, 296)
        Me.B_EditorVinculos.Name = "B_EditorVinculos"
        Me.B_EditorVinculos.Size = New System.Drawing.Size(48, 24)
        Me.B_EditorVinculos.TabIndex = 33
        Me.B_EditorVinculos.Text = "Cambiar"
        '
        'B_FondoEtiquetas
        '
        Me.B_FondoEtiquetas.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_FondoEtiquetas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_FondoEtiquetas.Location = New System.Drawing.Point(240, 328)
        Me.B_FondoEtiquetas.Name = "B_FondoEtiquetas"
        Me.B_FondoEtiquetas.Size = New System.Drawing.Size(48, 24)
        Me.B_FondoEtiquetas.TabIndex = 32
        Me.B_FondoEtiquetas.Text = "Cambiar"
        '
        'B_PuntoSeleccionado
        '
        Me.B_PuntoSeleccionado.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_PuntoSeleccionado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_PuntoSeleccionado.Location = New System.Drawing.Point(240, 264)
        Me.B_PuntoSeleccionado.Name = "B_PuntoSeleccionado"
        Me.B_PuntoSeleccionado.Size = New System.Drawing.Size(48, 24)
        Me.B_PuntoSeleccionado.TabIndex = 32
        Me.B_PuntoSeleccionado.Text = "Cambiar"
        '
        'B_DiagramaEstatico
        '
        Me.B_DiagramaEstatico.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_DiagramaEstatico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_DiagramaEstatico.Location = New System.Drawing.Point(240, 232)
        Me.B_DiagramaEstatico.Name = "B_DiagramaEstatico"
        Me.B_DiagramaEstatico.Size = New System.Drawing.Size(48, 24)
        Me.B_DiagramaEstatico.TabIndex = 31
        Me.B_DiagramaEstatico.Text = "Cambiar"
        '
        'B_Diagrama
        '
        Me.B_Diagrama.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Diagrama.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Diagrama.Location = New System.Drawing.Point(240, 200)
        Me.B_Diagrama.Name = "B_Diagrama"
        Me.B_Diagrama.Size = New System.Drawing.Size(48, 24)
        Me.B_Diagrama.TabIndex = 30
        Me.B_Diagrama.Text = "Cambiar"
        '
        'B_SentidosMedicion
        '
        Me.B_SentidosMedicion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_SentidosMedicion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_SentidosMedicion.Location = New System.Drawing.Point(240, 168)
        Me.B_SentidosMedicion.Name = "B_SentidosMedicion"
        Me.B_SentidosMedicion.Size = New System.Drawing.Size(48, 24)
        Me.B_SentidosMedicion.TabIndex = 29
        Me.B_SentidosMedicion.Text = "Cambiar"
        '
        'B_RefPuntos
        '
        Me.B_RefPuntos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_RefPuntos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_RefPuntos.Location = New System.Drawing.Point(240, 136)
        Me.B_RefPuntos.Name = "B_RefPuntos"
        Me.B_RefPuntos.Size = New System.Drawing.Size(48, 24)
        Me.B_RefPuntos.TabIndex = 28
        Me.B_RefPuntos.Text = "Cambiar"
        '
        'B_Puntos
        '
        Me.B_Puntos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Puntos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Puntos.Location = New System.Drawing.Point(240, 104)
        Me.B_Puntos.Name = "B_Puntos"
        Me.B_Puntos.Size = New System.Drawing.Size(48, 24)
        Me.B_Puntos.TabIndex = 27
        Me.B_Puntos.Text = "Cambiar"
        '
        'B_TextoEjes
        '
        Me.B_TextoEjes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_TextoEjes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_TextoEjes.Location = New System.Drawing.Point(240, 72)
        Me.B_TextoEjes.Name = "B_TextoEjes"
        Me.B_TextoEjes.Size = New System.Drawing.Size(48, 24)
        Me.B_TextoEjes.TabIndex = 26
        Me.B_TextoEjes.Text = "Cambiar"
        '
        'B_Ejes
        '
        Me.B_Ejes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Ejes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Ejes.Location = New System.Drawing.Point(240, 40)
        Me.B_Ejes.Name = "B_Ejes"
        Me.B_Ejes.Size = New System.Drawing.Size(48, 24)
        Me.B_Ejes.TabIndex = 25
        Me.B_Ejes.Text = "Cambiar"
        '
        'PB_Etiquetas
        '
        Me.PB_Etiquetas.BackColor = System.Drawing.Color.Transparent
        Me.PB_Etiquetas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Etiquetas.Location = New System.Drawing.Point(184, 360)
        Me.PB_Etiquetas.Name = "PB_Etiquetas"
        Me.PB_Etiquetas.Size = New System.Drawing.Size(40, 24)
        Me.PB_Etiquetas.TabIndex = 24
        Me.PB_Etiquetas.TabStop = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label11.Location = New System.Drawing.Point(16, 365)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 16)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Texto de etiquetas"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_EditorVinculos
        '
        Me.PB_EditorVinculos.BackColor = System.Drawing.Color.Transparent
        Me.PB_EditorVinculos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_EditorVinculos.Location = New System.Drawing.Point(184, 296)
        Me.PB_EditorVinculos.Name = "PB_EditorVinculos"
        Me.PB_EditorVinculos.Size = New System.Drawing.Size(40, 24)
        Me.PB_EditorVinculos.TabIndex = 24
        Me.PB_EditorVinculos.TabStop = False
        '
        'PB_FondoEtiquetas
        '
        Me.PB_FondoEtiquetas.BackColor = System.Drawing.Color.Transparent
        Me.PB_FondoEtiquetas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_FondoEtiquetas.Location = New System.Drawing.Point(184, 328)
        Me.PB_FondoEtiquetas.Name = "PB_FondoEtiquetas"
        Me.PB_FondoEtiquetas.Size = New System.Drawing.Size(40, 24)
        Me.PB_FondoEtiquetas.TabIndex = 22
        Me.PB_FondoEtiquetas.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(16, 301)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 16)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Lápiz de vinculos"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label10.Location = New System.Drawing.Point(16, 333)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(136, 16)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Fondo de etiquetas"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_PuntoSeleccionado
        '
        Me.PB_PuntoSeleccionado.BackColor = System.Drawing.Color.Transparent
        Me.PB_PuntoSeleccionado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_PuntoSeleccionado.Location = New System.Drawing.Point(184, 264)
        Me.PB_PuntoSeleccionado.Name = "PB_PuntoSeleccionado"
        Me.PB_PuntoSeleccionado.Size = New System.Drawing.Size(40, 24)
        Me.PB_PuntoSeleccionado.TabIndex = 22
        Me.PB_PuntoSeleccionado.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label6.Location = New System.Drawing.Point(16, 269)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 16)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Punto Seleccionado"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_DiagramaEstatico
        '
        Me.PB_DiagramaEstatico.BackColor = System.Drawing.Color.Transparent
        Me.PB_DiagramaEstatico.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_DiagramaEstatico.Location = New System.Drawing.Point(184, 232)
        Me.PB_DiagramaEstatico.Name = "PB_DiagramaEstatico"
        Me.PB_DiagramaEstatico.Size = New System.Drawing.Size(40, 24)
        Me.PB_DiagramaEstatico.TabIndex = 20
        Me.PB_DiagramaEstatico.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label7.Location = New System.Drawing.Point(16, 237)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Diagrama estático"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_Diagrama
        '
        Me.PB_Diagrama.BackColor = System.Drawing.Color.Transparent
        Me.PB_Diagrama.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Diagrama.Location = New System.Drawing.Point(184, 200)
        Me.PB_Diagrama.Name = "PB_Diagrama"
        Me.PB_Diagrama.Size = New System.Drawing.Size(40, 24)
        Me.PB_Diagrama.TabIndex = 18
        Me.PB_Diagrama.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label8.Location = New System.Drawing.Point(16, 205)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 16)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Diagrama"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_Sentido
        '
        Me.PB_Sentido.BackColor = System.Drawing.Color.Transparent
        Me.PB_Sentido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Sentido.Location = New System.Drawing.Point(184, 168)
        Me.PB_Sentido.Name = "PB_Sentido"
        Me.PB_Sentido.Size = New System.Drawing.Size(40, 24)
        Me.PB_Sentido.TabIndex = 16
        Me.PB_Sentido.TabStop = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label9.Location = New System.Drawing.Point(16, 173)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(136, 16)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Sentidos de medicion"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_RefPuntos
        '
        Me.PB_RefPuntos.BackColor = System.Drawing.Color.Transparent
        Me.PB_RefPuntos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_RefPuntos.Location = New System.Drawing.Point(184, 136)
        Me.PB_RefPuntos.Name = "PB_RefPuntos"
        Me.PB_RefPuntos.Size = New System.Drawing.Size(40, 24)
        Me.PB_RefPuntos.TabIndex = 14
        Me.PB_RefPuntos.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Location = New System.Drawing.Point(16, 141)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Referencia puntos"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_Puntos
        '
        Me.PB_Puntos.BackColor = System.Drawing.Color.Transparent
        Me.PB_Puntos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Puntos.Location = New System.Drawing.Point(184, 104)
        Me.PB_Puntos.Name = "PB_Puntos"
        Me.PB_Puntos.Size = New System.Drawing.Size(40, 24)
        Me.PB_Puntos.TabIndex = 12
        Me.PB_Puntos.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(16, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 16)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Puntos"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_TextoEjes
        '
        Me.PB_TextoEjes.BackColor = System.Drawing.Color.Transparent
        Me.PB_TextoEjes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_TextoEjes.Location = New System.Drawing.Point(184, 72)
        Me.PB_TextoEjes.Name = "PB_TextoEjes"
        Me.PB_TextoEjes.Size = New System.Drawing.Size(40, 24)
        Me.PB_TextoEjes.TabIndex = 10
        Me.PB_TextoEjes.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(16, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Texto de ejes"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_Ejes
        '
        Me.PB_Ejes.BackColor = System.Drawing.Color.Transparent
        Me.PB_Ejes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Ejes.Location = New System.Drawing.Point(184, 40)
        Me.PB_Ejes.Name = "PB_Ejes"
        Me.PB_Ejes.Size = New System.Drawing.Size(40, 24)
        Me.PB_Ejes.TabIndex = 8
        Me.PB_Ejes.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(16, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Ejes"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_ColorFondo
        '
        Me.PB_ColorFondo.BackColor = System.Drawing.Color.Transparent
        Me.PB_ColorFondo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_ColorFondo.Location = New System.Drawing.Point(184, 8)
        Me.PB_ColorFondo.Name = "PB_ColorFondo"
        Me.PB_ColorFondo.Size = New System.Drawing.Size(40, 24)
        Me.PB_ColorFondo.TabIndex = 6
        Me.PB_ColorFondo.TabStop = False
        '
        'Label_X
        '
        Me.Label_X.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_X.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label_X.Location = New System.Drawing.Point(16, 13)
        Me.Label_X.Name = "Label_X"
        Me.Label_X.Size = New System.Drawing.Size(136, 16)
        Me.Label_X.TabIndex = 1
        Me.Label_X.Text = "Fondo de gráfico"
        Me.Label_X.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'B_EditarFondo
        '
        Me.B_EditarFondo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_EditarFondo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_EditarFondo.Location = New System.Drawing.Point(240, 8)
        Me.B_EditarFondo.Name = "B_EditarFondo"
        Me.B_EditarFondo.Size = New System.Drawing.Size(48, 24)
        Me.B_EditarFondo.TabIndex = 19
        Me.B_EditarFondo.Text = "Cambiar"
        '
        'B_Cancelar
        '
        Me.B_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.B_Cancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.B_Cancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_Cancelar.Location = New System.Drawing.Point(184, 420)
        Me.B_Cancelar.Name = "B_Cancelar"
        Me.B_Cancelar.Size = New System.Drawing.Size(96, 32)
        Me.B_Cancelar.TabIndex = 19
        Me.B_Cancelar.Text = "Cancelar"
        '
        'FormConfigColores
        '
        Me.AcceptButton = Me.B_Aceptar
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.B_Cancelar
        Me.ClientSize = New System.Drawing.Size(330, 464)
        Me.Controls.Add(Me.B_Cancelar)
        Me.Controls.Add(Me.P_Fondo)
        Me.Controls.Add(Me.B_Aceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormConfigColores"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configurar colores"
        Me.P_Fondo.ResumeLayout(False)
        CType(Me.PB_Etiquetas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_EditorVinculos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_FondoEtiquetas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_PuntoSeleccionado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_DiagramaEstatico, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Diagrama, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sentido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_RefPuntos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Puntos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_TextoEjes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Ejes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_ColorFondo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
