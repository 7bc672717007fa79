Imports System.Reflection
Imports Dalnolix
Imports Dalnolix.MAINTraqODS.Entity

''' <summary>
''' What the tests do as a user would: open the main window, press keys and mouse buttons on a
''' control, and answer the modal dialogs that the program opens.
''' </summary>
Friend Module Ayudas

    ''' <summary>
    ''' Answers the next modal form of type T (and of the given class name, for Mono's own dialogs)
    ''' once it shows: Accion sets its fields and closes it.
    ''' </summary>
    Public Function AlAbrirse(Of T As Form)(ByVal Accion As Action(Of T), Optional ByVal Clase As String = Nothing) As Timer
        Dim Reloj As New Timer With {.Interval = 30}
        AddHandler Reloj.Tick, Sub()
                                   For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray
                                       If TypeOf F Is T AndAlso F.Visible AndAlso (Clase Is Nothing OrElse F.GetType.Name = Clase) Then
                                           Reloj.Stop()
                                           Accion(CType(F, T))
                                           Return
                                       End If
                                   Next
                               End Sub
        Reloj.Start()
        Return Reloj
    End Function

    ''' <summary>
    ''' The text of the last message box answered by ResponderMensaje.
    ''' </summary>
    Public UltimoMensaje As String

    ''' <summary>
    ''' Answers the next message box with the given button.
    ''' </summary>
    Public Sub ResponderMensaje(ByVal Respuesta As DialogResult)
        UltimoMensaje = Nothing
        AlAbrirse(Of Form)(Sub(F)
                               UltimoMensaje = Campo(Of String)(F, "msgbox_text")
                               F.DialogResult = Respuesta
                           End Sub, "MessageBoxForm")
    End Sub

    ''' <summary>
    ''' Answers the next file dialog with the given file, as if typed and accepted.
    ''' </summary>
    Public Sub ResponderArchivo(ByVal Ruta As String)
        AlAbrirse(Of Form)(Sub(F)
                               Dim Controles As Control() = F.Controls.Cast(Of Control).ToArray
                               Controles.OfType(Of ComboBox).First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = Ruta
                               Controles.OfType(Of Button).First(Function(B) B.Text = "Save" OrElse B.Text = "Open").PerformClick()
                           End Sub, "DialogForm")
    End Sub

    Public Function Control(Of T As Control)(ByVal Contenedor As Control, ByVal Nombre As String) As T
        Return CType(Contenedor.Controls.Find(Nombre, True)(0), T)
    End Function

    ''' <summary>
    ''' Clicks the button, bringing its tab to the front first as the user would.
    ''' </summary>
    Public Sub Pulsar(ByVal Contenedor As Control, ByVal Nombre As String)
        Dim B As Button = Control(Of Button)(Contenedor, Nombre)
        Dim C As Control = B
        While C IsNot Nothing
            If TypeOf C Is TabPage Then CType(C.Parent, TabControl).SelectedTab = CType(C, TabPage)
            C = C.Parent
        End While
        B.PerformClick()
    End Sub

    ''' <summary>
    ''' A private field of the object, such as a menu item of the window.
    ''' </summary>
    Public Function Campo(Of T)(ByVal Objeto As Object, ByVal Nombre As String) As T
        Dim Tipo As Type = Objeto.GetType
        Do
            ' A WithEvents field is kept under its name with a leading underscore.
            For Each N As String In {Nombre, "_" & Nombre}
                Dim F As FieldInfo = Tipo.GetField(N, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
                If F IsNot Nothing Then Return CType(F.GetValue(Objeto), T)
            Next
            Tipo = Tipo.BaseType
        Loop
    End Function

    Public Function Llamar(ByVal Objeto As Object, ByVal Nombre As String, ParamArray Argumentos() As Object) As Object
        Return Objeto.GetType.GetMethod(Nombre, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(Objeto, Argumentos)
    End Function

    Public Sub Raton(ByVal C As Control, ByVal Evento As String, ByVal X As Integer, ByVal Y As Integer, Optional ByVal Boton As MouseButtons = MouseButtons.Left, Optional ByVal Delta As Integer = 0)
        GetType(Control).GetMethod("On" & Evento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {New MouseEventArgs(Boton, 1, X, Y, Delta)})
    End Sub

    Public Sub Arrastrar(ByVal C As Control, ByVal X0 As Integer, ByVal Y0 As Integer, ByVal X1 As Integer, ByVal Y1 As Integer, Optional ByVal Boton As MouseButtons = MouseButtons.Left)
        Raton(C, "MouseDown", X0, Y0, Boton)
        For i As Integer = 1 To 4
            Raton(C, "MouseMove", X0 + (X1 - X0) * i \ 4, Y0 + (Y1 - Y0) * i \ 4, Boton)
        Next
        Raton(C, "MouseUp", X1, Y1, Boton)
    End Sub

    ''' <summary>
    ''' Clicks a button of the window's toolbar.
    ''' </summary>
    Public Sub PulsarBoton(ByVal F As Form, ByVal Nombre As String)
        Llamar(Campo(Of ToolBar)(F, "TB"), "OnButtonClick", New ToolBarButtonClickEventArgs(Campo(Of ToolBarButton)(F, Nombre)))
    End Sub

    ''' <summary>
    ''' The canvas drawn into a bitmap of its size.
    ''' </summary>
    Public Function Dibujo(ByVal Anim As Animador3D) As Bitmap
        Dim B As New Bitmap(Anim.Width, Anim.Height)
        Using G As Graphics = Graphics.FromImage(B)
            Anim.ImprimirGrafico(G, New RectangleF(0, 0, Anim.Width, Anim.Height))
        End Using
        Return B
    End Function

    Public Sub Tecla(ByVal C As Control, ByVal K As Keys, Optional ByVal Evento As String = Nothing)
        For Each E As String In If(Evento Is Nothing, {"OnKeyDown", "OnKeyUp"}, {Evento})
            GetType(Control).GetMethod(E, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {New KeyEventArgs(K)})
        Next
    End Sub

    ''' <summary>
    ''' The main window, shown, with its canvas and its figure.
    ''' </summary>
    Public Function AbrirVentana(ByRef Anim As Animador3D, ByRef Figura As FiguraODSPresentacion) As Global.MAINTraqODS
        Dim F As New Global.MAINTraqODS
        F.Show()
        Application.DoEvents()
        Anim = Control(Of Animador3D)(F, "Anim")
        Figura = CType(Anim.FiguraODS, FiguraODSPresentacion)
        Return F
    End Function

    ''' <summary>
    ''' Where the point shows on the canvas, in the control's own coordinates.
    ''' </summary>
    Public Function EnPantalla(ByVal Anim As Animador3D, ByVal P As ClsPuntoPantalla) As Point
        Dim V As ConfigVista = CType(Anim.FiguraODS, FiguraODSPresentacion).Vista
        Return New Point(CInt(Anim.Width / 2 + V.OffsetX + P.PuntoEstatico.X), CInt(Anim.Height / 2 + V.OffsetY - P.PuntoEstatico.Y))
    End Function

    Public Function PuntoPantalla(ByVal Figura As FiguraODSPresentacion, ByVal Numero As Integer) As ClsPuntoPantalla
        For Each P As ClsPuntoPantalla In Figura.PuntosPantalla
            If P.Punto.Numero = Numero Then Return P
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a cube through Dibujo > Crear Cubo, with the given side.
    ''' </summary>
    Public Sub CrearCubo(ByVal F As Form, Optional ByVal Lado As Decimal = 200)
        AlAbrirse(Of FormNuevoCubo)(Sub(D)
                                        Control(Of NumericUpDown)(D, "NUD_Ancho").Value = Lado
                                        Control(Of NumericUpDown)(D, "NUD_Largo").Value = Lado
                                        Control(Of NumericUpDown)(D, "NUD_Alto").Value = Lado
                                        Pulsar(D, "B_Aceptar")
                                    End Sub)
        Campo(Of MenuItem)(F, "MI_InsertarCubo").PerformClick()
    End Sub

    Public Function ArchivoTemporal(ByVal Extension As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath, Guid.NewGuid.ToString("N") & Extension)
    End Function

    ''' <summary>
    ''' An .odm file as Service.CargarMediciones reads it: the id, the version, the runs with their
    ''' point records (point, axis 1 to 3, amplitude, phase), and the checksum at the end.
    ''' </summary>
    Public Function EscribirOdm(ByVal Registros As Single(,), Optional ByVal Version As Integer = 200) As String
        Dim MS As New IO.MemoryStream
        Dim BW As New IO.BinaryWriter(MS)
        BW.Write(5063759UI) : BW.Write(Version) : BW.Write(1)
        BW.Write("Ensayo 1".PadRight(32).ToCharArray)
        For Each N As Integer In {2024, 5, 17, 10, 30, 0}
            BW.Write(N)
        Next
        BW.Write(1780)
        BW.Write(Registros.GetLength(0))
        For i As Integer = 0 To Registros.GetLength(0) - 1
            BW.Write(CInt(Registros(i, 0))) : BW.Write(CByte(Registros(i, 1)))
            BW.Write(Registros(i, 2)) : BW.Write(Registros(i, 3))
        Next
        BW.Flush()
        Dim Datos() As Byte = MS.ToArray
        Dim S As ULong = 0, C As UInteger = 0, i2 As Integer = 0
        While i2 < Datos.Length - 1
            C += 1UI
            S += CULng(BitConverter.ToUInt16(Datos, i2)) * C
            i2 += 2
        End While
        If i2 < Datos.Length Then S += CULng(Datos(i2)) * (C + 1UI)
        BW.Write(S Xor &HA5B4C3D2E1F08796UL)
        Dim Archivo As String = ArchivoTemporal(".odm")
        IO.File.WriteAllBytes(Archivo, MS.ToArray)
        Return Archivo
    End Function

End Module
