' Provides the page header used by Documento: company data and a logo read from a per-program
' file, drawn beside a central title. The data is stored with BinaryFormatter in a file named
' after the program, in the application's startup folder. Reading goes through a binder that
' accepts only InfEncabezado and Image types. A missing file or any failed read falls back to
' built-in defaults with the embedded logo. The nested REncabezado region measures itself for
' Documento's layout pass, then draws the logo, the title and the data block inside the rectangle
' it is assigned.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports System.Resources

Public Class EncabezadoService
    ''' <summary>
    ''' Resource set holding the default logo, looked up in this assembly.
    ''' </summary>
    Private Shared RM As New System.Resources.ResourceManager("Dalnolix.ImpresiondeDocumentos.Logo", _
                                                          System.Reflection.Assembly.GetAssembly(GetType(EncabezadoService)))

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Header file path: the program name with a .hdr extension, placed beside the executable, so
    ''' each program keeps its own header.
    ''' </summary>
    Private Shared Function GetPath(ByVal NombrePrograma As String) As String
        Return System.IO.Path.Combine(Application.StartupPath, NombrePrograma & ".hdr")
    End Function

    ''' <summary>
    ''' Returns the stored header, or the defaults when the file is missing, cannot be opened, fails
    ''' to deserialize or holds a type the binder rejects; no exception reaches the caller.
    ''' </summary>
    Friend Shared Function GetEncabezado(ByVal NombrePrograma As String) As InfEncabezado
        If System.IO.File.Exists(GetPath(NombrePrograma)) Then
            Try
                Dim Fs As New FileStream(GetPath(NombrePrograma), FileMode.Open)
                Dim Bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                ' The binder is set before Deserialize, so every type named in the stream passes
                ' through BindToType.
                Bf.Binder = New LectorEncabezadoBinder()
                Try
                    Dim Ie As InfEncabezado = CType(Bf.Deserialize(Fs), InfEncabezado)
                    Fs.Close()
                    Return Ie
                Catch ex As Exception
                End Try
                ' Reached only when deserialization failed; the stream is closed before falling
                ' back to the defaults.
                Fs.Close()
            Catch ex As Exception
            End Try
        End If

        Return GetDefault()
    End Function

    ''' <summary>
    ''' Built-in header with fixed company texts and the logo from the resource set; Linea4 to
    ''' Linea6 stay Nothing, so REncabezado skips them.
    ''' </summary>
    Friend Shared Function GetDefault() As InfEncabezado
        GetDefault = New InfEncabezado
        With GetDefault
            .Empresa = "EMPRESA MODELO S.A."
            .Linea1 = "Calle Ficticia 100 - 0000 Ciudad Ejemplo - Pais Ejemplo "
            .Linea2 = "http://www.empresa.example - Email: contacto@empresa.example"
            .Linea3 = "Tel/Fax: +00 (00) 0000-0000"
            .Logo = CType(RM.GetObject("Logo"), Image)
        End With
    End Function

    ''' <summary>
    ''' Writes the header to the program's file, replacing any existing one, and returns False
    ''' instead of throwing when opening or serializing fails.
    ''' </summary>
    Friend Shared Function SetEncabezado(ByVal Value As InfEncabezado, ByVal NombrePrograma As String) As Boolean
        Try
            Dim Fs As New FileStream(GetPath(NombrePrograma), FileMode.Create)
            Dim Bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            Try
                Bf.Serialize(Fs, Value)
                Fs.Close()
                Return True
            Catch ex As Exception
            End Try
            Fs.Close()
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Opens the configuration form modally for the given program name.
    ''' </summary>
    Public Shared Sub MostrarFormConfigurar(ByVal NombrePrograma As String)
        Dim Form As New FormInforme(NombrePrograma)
        Form.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds a header region from the stored data for the program, with TextoCentral drawn in the
    ''' middle.
    ''' </summary>
    Public Shared Function GetEncabezado(ByVal NombrePrograma As String, ByVal TextoCentral As String) As I_Region
        Return New REncabezado(GetEncabezado(NombrePrograma), TextoCentral)
    End Function

    ''' <summary>
    ''' Header region built from the defaults only, with no central text and without reading any
    ''' file.
    ''' </summary>
    Public Shared Function GetEncabezadoDalnolix() As I_Region
        Return New REncabezado(GetDefault, "")
    End Function

    ' Solo permite leer el encabezado y su imagen desde el archivo
    Private Class LectorEncabezadoBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Accepts InfEncabezado by its full name, and any type from System.Drawing's assembly that
        ''' is or derives from Image. Every other name throws SerializationException, which
        ''' GetEncabezado catches so that it returns the defaults.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If typeName = GetType(InfEncabezado).FullName Then Return GetType(InfEncabezado)
            Dim T As Type = GetType(Image).Assembly.GetType(typeName, False)
            If T IsNot Nothing AndAlso GetType(Image).IsAssignableFrom(T) Then Return T
            Throw New System.Runtime.Serialization.SerializationException("Tipo no permitido: " & typeName)
        End Function
    End Class

    ''' <summary>
    ''' Header region: logo on the left, central text across the full width and the company data
    ''' block on the right, with a thick rule underneath.
    ''' </summary>
    Private Class REncabezado
        Implements I_Region

        Private m_Pagina As Integer
        Private m_R As RectangleF
        Private m_DejarEspacio As Boolean
        Private m_Enc As InfEncabezado
        Private m_Texto As String
        ''' <summary>
        ''' m_Fs is used for Linea1 to Linea6; m_Fp is used for the company name and the central
        ''' text.
        ''' </summary>
        Private m_Fs As New Font("Arial", 6)
        Private m_Fp As New Font("Arial", 8)

        ''' <summary>
        ''' Bounds for the drawn logo. GetSize caps the logo height at MAX_LOGO_HEIGHT, so the
        ''' measured height matches the scaled logo.
        ''' </summary>
        Private Const MAX_LOGO_HEIGHT As Integer = 60
        Private Const MAX_LOGO_WIDTH As Integer = 256


        Public Sub New(ByVal Enc As InfEncabezado, ByVal TextoCentral As String)
            m_Enc = Enc
            m_Texto = TextoCentral
        End Sub

        Private Function CampoPresente(ByVal Value As String) As Boolean
            If Value Is Nothing Then Return False
            If Value.Length = 0 Then Return False
            Return True
        End Function

        ''' <summary>
        ''' Stacked size of the present data lines, measured with the same fonts Imprimir draws them
        ''' in: the width is the widest line and the height is the sum of the line heights.
        ''' </summary>
        Private Function GetDatosSize(ByVal G As Graphics) As SizeF
            GetDatosSize = New SizeF(0, 0)
            If CampoPresente(m_Enc.Empresa) Then GetDatosSize = GetDatosSize(GetDatosSize, G.MeasureString(m_Enc.Empresa, m_Fp))
            If CampoPresente(m_Enc.Linea1) Then GetDatosSize = GetDatosSize(GetDatosSize, G.MeasureString(m_Enc.Linea1, m_Fs))
            If CampoPresente(m_Enc.Linea2) Then GetDatosSize = GetDatosSize(GetDatosSize, G.MeasureString(m_Enc.Linea2, m_Fs))
            If CampoPresente(m_Enc.Linea3) Then GetDatosSize = GetDatosSize(GetDatosSize, G.MeasureString(m_Enc.Linea3, m_Fs))
            If CampoPresente(m_Enc.Linea4) Then GetDatosSize = GetDatosSize(GetDatosSize, G.MeasureString(m_Enc.Linea4, m_Fs))
            If CampoPresente(m_Enc.Linea5) Then GetDatosSize = GetDatosSize(GetDatosSize, G.MeasureString(m_Enc.Linea5, m_Fs))
            If CampoPresente(m_Enc.Linea6) Then GetDatosSize = GetDatosSize(GetDatosSize, G.MeasureString(m_Enc.Linea6, m_Fs))
        End Function

        Private Function GetDatosSize(ByVal S1 As SizeF, ByVal S2 As SizeF) As SizeF
            Dim Retorno As SizeF
            Retorno.Width = Math.Max(S1.Width, S2.Width)
            Retorno.Height = S1.Height + S2.Height
            Return Retorno
        End Function

        Public Property DejarEspacio() As Boolean Implements I_Region.DejarEspacio
            Set(ByVal Value As Boolean)
                Me.m_DejarEspacio = Value
            End Set
            Get
                Return Me.m_DejarEspacio
            End Get
        End Property


        ''' <summary>
        ''' Always takes the full offered width. Height is a top margin of 5 plus the tallest of the
        ''' capped logo, the data block and the central text. Example: a 120-high logo caps to 60;
        ''' with data 45 high and text 13 high this gives 5 + 60 = 65.
        ''' </summary>
        Public Function GetSize(ByVal TamañoMaximo As Size, ByVal G As Graphics) As Size Implements I_Region.GetSize

            Dim LogoHeight As Integer = 0
            If m_Enc.Logo IsNot Nothing Then LogoHeight = m_Enc.Logo.Height
            If LogoHeight > MAX_LOGO_HEIGHT Then LogoHeight = MAX_LOGO_HEIGHT

            Dim H As Single

            Dim Width As Integer = TamañoMaximo.Width
            Dim MargenSuperior As Single = 5
            Dim TamañoDatos As SizeF = GetDatosSize(G)
            Dim TamañoTextoCentral As SizeF = G.MeasureString(m_Texto, m_Fp)

            H = MargenSuperior + Math.Max(LogoHeight, Math.Max(TamañoDatos.Height, TamañoTextoCentral.Height))

            GetSize = New Size(Width, H)
        End Function

        Public Sub Imprimir(ByVal G As Graphics, ByVal Pagina As Integer) Implements I_Region.Imprimir
            ' Draws only on its own page; Documento sets Pagina to 1 and passes 1 so it draws on
            ' every sheet.
            If Me.Pagina <> Pagina Then Exit Sub

            ' Regiones

            G.Transform = New Drawing.Drawing2D.Matrix
            ' Identity transform and a clip to m_R, so drawing uses absolute page coordinates and
            ' nothing spills outside the header rectangle.
            G.Clip = New Drawing.Region(m_R)

            ' Logo

            Dim TamañoDatos As SizeF = GetDatosSize(G)

            Dim Formato As New StringFormat
            Formato.Alignment = StringAlignment.Center
            Formato.LineAlignment = StringAlignment.Center

            Dim AltoLogoMaximo As Integer = m_R.Height - 5
            Dim AnchoLogoMaximo As Integer = m_R.Width


            ' The logo is scaled only when it exceeds 256 wide or 60 high, keeping its aspect
            ' ratio by dividing by the larger factor. Example: 512x60 gives factors 2 and 1, so it
            ' becomes 256x30. 100x120 gives factors of about 0.39 and 2, so it becomes 50x60.
            If m_Enc.Logo IsNot Nothing Then
                Dim FactorAncho As Single = m_Enc.Logo.Width / MAX_LOGO_WIDTH
                Dim FactorAlto As Single = m_Enc.Logo.Height / MAX_LOGO_HEIGHT
                Dim vRect As RectangleF
                If FactorAncho <= 1 And FactorAlto <= 1 Then
                    vRect.Width = m_Enc.Logo.Width
                    vRect.Height = m_Enc.Logo.Height
                Else
                    If FactorAncho >= FactorAlto Then
                        vRect.Width = MAX_LOGO_WIDTH
                        vRect.Height = m_Enc.Logo.Height / FactorAncho
                    Else
                        vRect.Height = MAX_LOGO_HEIGHT
                        vRect.Width = m_Enc.Logo.Width / FactorAlto
                    End If
                End If


                ' Left-aligned, and centered vertically in a band of m_R's height minus 5.
                vRect.X = m_R.X
                vRect.Y = m_R.Y + (AltoLogoMaximo - vRect.Height) / 2

                G.DrawImage(m_Enc.Logo, vRect)
            End If

            Dim Anchura As Single = AnchoLogoMaximo

            ' The central text uses the same band across the full width, centered both ways, so a
            ' wide text can run under the logo or the data block.
            Dim vRectTextoCentral As New RectangleF(m_R.X, m_R.Y, Anchura, AltoLogoMaximo)

            G.DrawString(m_Texto, m_Fp, Brushes.Black, vRectTextoCentral, Formato)

            ' Datos de la empresa

            Dim PosX As Single = m_R.Right - TamañoDatos.Width
            ' The data block is right-aligned in m_R and centered vertically in the band; each
            ' line is centered within the block's width, and PosY advances by that line's measured
            ' height.
            Dim PosY As Integer = m_R.Y + (AltoLogoMaximo - TamañoDatos.Height) / 2

            If CampoPresente(m_Enc.Empresa) Then
                Dim R As New RectangleF(PosX, PosY, TamañoDatos.Width, G.MeasureString(m_Enc.Empresa, m_Fp).Height)
                G.DrawString(m_Enc.Empresa, m_Fp, Brushes.Black, R, Formato)
                PosY = PosY + R.Height
            End If
            If CampoPresente(m_Enc.Linea1) Then
                Dim R As New RectangleF(PosX, PosY, TamañoDatos.Width, G.MeasureString(m_Enc.Linea1, m_Fs).Height)
                G.DrawString(m_Enc.Linea1, m_Fs, Brushes.Black, R, Formato)
                PosY = PosY + R.Height
            End If
            If CampoPresente(m_Enc.Linea2) Then
                Dim R As New RectangleF(PosX, PosY, TamañoDatos.Width, G.MeasureString(m_Enc.Linea2, m_Fs).Height)
                G.DrawString(m_Enc.Linea2, m_Fs, Brushes.Black, R, Formato)
                PosY = PosY + R.Height
            End If
            If CampoPresente(m_Enc.Linea3) Then
                Dim R As New RectangleF(PosX, PosY, TamañoDatos.Width, G.MeasureString(m_Enc.Linea3, m_Fs).Height)
                G.DrawString(m_Enc.Linea3, m_Fs, Brushes.Black, R, Formato)
                PosY = PosY + R.Height
            End If
            If CampoPresente(m_Enc.Linea4) Then
                Dim R As New RectangleF(PosX, PosY, TamañoDatos.Width, G.MeasureString(m_Enc.Linea4, m_Fs).Height)
                G.DrawString(m_Enc.Linea4, m_Fs, Brushes.Black, R, Formato)
                PosY = PosY + R.Height
            End If
            If CampoPresente(m_Enc.Linea5) Then
                Dim R As New RectangleF(PosX, PosY, TamañoDatos.Width, G.MeasureString(m_Enc.Linea5, m_Fs).Height)
                G.DrawString(m_Enc.Linea5, m_Fs, Brushes.Black, R, Formato)
                PosY = PosY + R.Height
            End If
            If CampoPresente(m_Enc.Linea6) Then
                Dim R As New RectangleF(PosX, PosY, TamañoDatos.Width, G.MeasureString(m_Enc.Linea6, m_Fs).Height)
                G.DrawString(m_Enc.Linea6, m_Fs, Brushes.Black, R, Formato)
                PosY = PosY + R.Height
            End If

            ' Rule 3 units thick along the bottom edge of m_R, separating the header from the
            ' body.
            G.DrawLine(New Pen(Color.Black, 3), m_R.Left, m_R.Bottom, m_R.Right, m_R.Bottom)

        End Sub

        ''' <summary>
        ''' Page this header belongs to, compared in Imprimir.
        ''' </summary>
        Public Property Pagina() As Integer Implements I_Region.Pagina
            Set(ByVal Value As Integer)
                Me.m_Pagina = Value
            End Set
            Get
                Return Me.m_Pagina
            End Get
        End Property

        ''' <summary>
        ''' Absolute rectangle set by Documento.PrepararDocumento; both drawing and clipping use it.
        ''' </summary>
        Public Property RegionDeImpresion() As System.Drawing.RectangleF Implements I_Region.RegionDeImpresion
            Set(ByVal Value As System.Drawing.RectangleF)
                Me.m_R = Value
            End Set
            Get
                Return Me.m_R
            End Get
        End Property
    End Class

End Class
