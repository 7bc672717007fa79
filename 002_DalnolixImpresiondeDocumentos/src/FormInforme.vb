' Dialog that edits a report header made of a company name, six text lines and a logo image. On
' load it fills the fields from EncabezadoService for the program name given to the constructor,
' and the default button replaces them with the service's default header. Accepting trims and
' checks the fields, builds an InfEncabezado and asks the service to save it, and sets
' DialogResult to OK only when the save succeeds. Every image reaches the picture box through the
' Logo property, which scales and centers it inside the panel.
Imports System.Text
Partial Friend Class FormInforme
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Program name passed to every EncabezadoService call as the header's key, and also used as
    ''' the title of every message box.
    ''' </summary>
    Private _NombrePrograma As String

    Public Sub New(ByVal NombrePrograma As String)
        MyBase.New()
        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
        _NombrePrograma = NombrePrograma
    End Sub

#Region "Rutinas PRIVADAS"

    ''' <summary>
    ''' Trims trailing spaces from each field in place, so a company name of only spaces becomes ""
    ''' and fails. Each missing field adds its label text, without the colon, on its own
    ''' tab-indented line, and one exception carries them all. Only the company name is required.
    ''' </summary>
    Private Sub CheckDatos()
        Dim ErrorMessage As New StringBuilder

        Me.TB_Empresa.Text = TB_Empresa.Text.TrimEnd(" "c)
        Me.TB_Linea1.Text = TB_Linea1.Text.TrimEnd(" "c)
        Me.TB_Linea2.Text = TB_Linea2.Text.TrimEnd(" "c)
        Me.TB_Linea3.Text = TB_Linea3.Text.TrimEnd(" "c)
        Me.TB_Linea4.Text = TB_Linea4.Text.TrimEnd(" "c)
        Me.TB_Linea5.Text = TB_Linea5.Text.TrimEnd(" "c)
        Me.TB_Linea6.Text = TB_Linea6.Text.TrimEnd(" "c)


        If TB_Empresa.Text = "" Then
            ErrorMessage.Append(vbCrLf & vbTab & Me.L_Empresa.Text.Replace(":", ""))
        End If

        If ErrorMessage.Length > 0 Then
            Throw New Exception(ErrorMessage.ToString)
        End If


    End Sub

#End Region

#Region "Manipuladores de EVENTOS"

    Private Sub FormInforme_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Encabezado As InfEncabezado

        Encabezado = EncabezadoService.GetEncabezado(Me._NombrePrograma)

        With Encabezado
            ' Assigning through Logo rather than PB_Logo.Image sizes and centers the loaded image.
            Me.Logo = .Logo
            Me.TB_Empresa.Text = .Empresa
            Me.TB_Linea1.Text = .Linea1
            Me.TB_Linea2.Text = .Linea2
            Me.TB_Linea3.Text = .Linea3
            Me.TB_Linea4.Text = .Linea4
            Me.TB_Linea5.Text = .Linea5
            Me.TB_Linea6.Text = .Linea6
        End With

    End Sub

    Private Sub B_Default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Default.Click
        Dim Encabezado As InfEncabezado

        Encabezado = EncabezadoService.GetDefault

        With Encabezado
            ' Replaces every field and the logo, but nothing is saved until Aceptar succeeds.
            Me.Logo = .Logo
            Me.TB_Empresa.Text = .Empresa
            Me.TB_Linea1.Text = .Linea1
            Me.TB_Linea2.Text = .Linea2
            Me.TB_Linea3.Text = .Linea3
            Me.TB_Linea4.Text = .Linea4
            Me.TB_Linea5.Text = .Linea5
            Me.TB_Linea6.Text = .Linea6
        End With

    End Sub
    
    Private Sub B_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Aceptar.Click
        Dim Encabezado As InfEncabezado

        Try
            CheckDatos()
        Catch EX As Exception
            If MsgBox("Debe completar los siguientes datos:" & vbCrLf & EX.Message & vbCrLf & vbCrLf & "¿Desea continuar editandolos?" _
                    , MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, Me._NombrePrograma) = MsgBoxResult.Yes Then
                ' B_Aceptar closes the dialog with OK only once the header is saved, so the
                ' result stays None to keep it open. Cancel closes it without saving.
                Me.DialogResult = Windows.Forms.DialogResult.None
            Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
            ' Leaves before building and saving the header, so nothing is stored while the company
            ' name is empty.
            Exit Sub
        End Try


        Encabezado = New InfEncabezado

        With Encabezado
            .Logo = Me.Logo
            .Empresa = TB_Empresa.Text
            .Linea1 = TB_Linea1.Text
            .Linea2 = TB_Linea2.Text
            .Linea3 = TB_Linea3.Text
            .Linea4 = TB_Linea4.Text
            .Linea5 = TB_Linea5.Text
            .Linea6 = TB_Linea6.Text
        End With

        ' A False result keeps the dialog open with DialogResult None, so the user can retry or
        ' close it.
        If EncabezadoService.SetEncabezado(Encabezado, Me._NombrePrograma) = False Then
            MsgBox("No se pudo configurar el encabezado del informe.", MsgBoxStyle.Critical, Me._NombrePrograma)
            Me.DialogResult = Windows.Forms.DialogResult.None
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub CM_Logo_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CM_Logo.Popup
        ' Quitar is enabled only while a logo is shown.
        MI_LogoQuitar.Enabled = Not (PB_Logo.Image Is Nothing)
    End Sub

    Private Sub MI_LogoCambiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_LogoCambiar.Click, B_CambiarLogo.Click
        Dim openFileDialog1 As New OpenFileDialog

        openFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
        openFileDialog1.Filter = "Imagenes (*.bmp, *.jpg, *.gif)|*.bmp;*.jpg;*.gif|Todos los Archivos (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' Image.FromFile throws for missing or non-image files. The error is shown and the
                ' current logo stays.
                Me.Logo = Image.FromFile(openFileDialog1.FileName)
            Catch Ex As Exception
                MsgBox("No se pudo abrir la Imagen", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, Me._NombrePrograma)
            End Try
        End If

    End Sub

    Private Sub MI_LogoQuitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_LogoQuitar.Click, B_QuitarLogo.Click
        Me.Logo = Nothing
    End Sub

    ''' <summary>
    ''' Does the same as MI_LogoCambiar_Click for a click or double-click on the logo panel or
    ''' picture box.
    ''' </summary>
    Private Sub Logo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles P_Logo.Click, PB_Logo.Click, PB_Logo.DoubleClick, P_Logo.DoubleClick
        Dim openFileDialog1 As New OpenFileDialog

        openFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
        openFileDialog1.Filter = "Imagenes (*.bmp, *.jpg, *.gif)|*.bmp;*.jpg;*.gif|Todos los Archivos (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                Me.Logo = Image.FromFile(openFileDialog1.FileName)
            Catch Ex As Exception
                MsgBox("No se pudo abrir la Imagen", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, Me._NombrePrograma)
            End Try
        End If
    End Sub
#End Region

#Region "Manipuladores de PROPIEDADES"

    Private Property Logo() As Image
        Get
            Return PB_Logo.Image
        End Get
        Set(ByVal Value As Image)
            ' Clearing leaves the picture box's size and position unchanged.
            If Value Is Nothing Then
                PB_Logo.Image = Nothing
                Exit Property
            End If

            ' The usable area is the panel less 8 pixels in each direction.
            Dim Ancho As Single = Me.P_Logo.Width - 8
            Dim Altura As Single = Me.P_Logo.Height - 8

            Dim Xscale As Single = Value.Width / Ancho
            Dim Yscale As Single = Value.Height / Altura

            ' Small images keep their size, and larger ones shrink on the axis that overflows
            ' most. With a 200x100 area, a 400x100 image gives Xscale 2 and Yscale 1, so the box
            ' is 200x50. A 100x300 image gives Yscale 3, so the box is 33x100. A 150x80 image
            ' stays 150x80.
            If Xscale <= 1 And Yscale <= 1 Then
                Me.PB_Logo.Width = Value.Width
                Me.PB_Logo.Height = Value.Height
            ElseIf Xscale >= Yscale Then
                Me.PB_Logo.Width = CInt(Ancho)
                Me.PB_Logo.Height = CInt(Value.Height / Xscale)
            Else
                Me.PB_Logo.Height = CInt(Altura)
                Me.PB_Logo.Width = CInt(Value.Width / Yscale)
            End If

            PB_Logo.Image = Value

            ' Centers the box in the panel, shifted 2 pixels up and left. A 208x108 panel with a
            ' 200x50 box puts it at (2, 27).
            PB_Logo.Location = New Point(CInt((Me.P_Logo.Width - Me.PB_Logo.Width) / 2 - 2), CInt((Me.P_Logo.Height - Me.PB_Logo.Height) / 2 - 2))
        End Set
    End Property

#End Region

End Class
