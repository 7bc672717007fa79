Imports System.Drawing

''' <summary>
''' A block that Documento lays out on a page: it says how much room it needs, receives its
''' rectangle and page, and prints itself when that page comes.
''' </summary>
Public Interface I_Region
    Property DejarEspacio() As Boolean
    Function GetSize(ByVal TamañoMaximo As Size, ByVal G As Graphics) As Size
    Sub Imprimir(ByVal G As Graphics, ByVal Pagina As Integer)
    Property Pagina() As Integer
    Property RegionDeImpresion() As RectangleF
End Interface

''' <summary>
''' Text that takes the whole available width and the height of the text wrapped in it.
''' </summary>
Public Class RegionTexto
    Implements I_Region

    Private m_Pagina As Integer
    Private m_R As RectangleF
    Private m_DejarEspacio As Boolean
    Private m_Texto As String = ""
    Private m_Centrar As Boolean
    Private m_DibujarMarco As Boolean
    Private m_Fuente As New Font("Arial", 10)

    Public Property Texto() As String
        Get
            Return m_Texto
        End Get
        Set(ByVal Value As String)
            m_Texto = Value
        End Set
    End Property

    Public Property Centrar() As Boolean
        Get
            Return m_Centrar
        End Get
        Set(ByVal Value As Boolean)
            m_Centrar = Value
        End Set
    End Property

    Public Property DibujarMarco() As Boolean
        Get
            Return m_DibujarMarco
        End Get
        Set(ByVal Value As Boolean)
            m_DibujarMarco = Value
        End Set
    End Property

    Public Property DejarEspacio() As Boolean Implements I_Region.DejarEspacio
        Get
            Return m_DejarEspacio
        End Get
        Set(ByVal Value As Boolean)
            m_DejarEspacio = Value
        End Set
    End Property

    Public Function GetSize(ByVal TamañoMaximo As Size, ByVal G As Graphics) As Size Implements I_Region.GetSize
        Dim Alto As SizeF = G.MeasureString(m_Texto, m_Fuente, TamañoMaximo.Width, GetFormato)
        Return New Size(TamañoMaximo.Width, CInt(Math.Ceiling(Alto.Height)))
    End Function

    Public Sub Imprimir(ByVal G As Graphics, ByVal Pagina As Integer) Implements I_Region.Imprimir
        If Me.Pagina <> Pagina Then Exit Sub
        G.Transform = New Drawing2D.Matrix
        G.Clip = New Region(m_R)
        G.DrawString(m_Texto, m_Fuente, Brushes.Black, m_R, GetFormato)
        If m_DibujarMarco Then
            G.DrawRectangle(Pens.Black, m_R.X, m_R.Y, m_R.Width - 1, m_R.Height - 1)
        End If
    End Sub

    Private Function GetFormato() As StringFormat
        Dim Formato As New StringFormat
        If m_Centrar Then Formato.Alignment = StringAlignment.Center
        Return Formato
    End Function

    Public Property Pagina() As Integer Implements I_Region.Pagina
        Get
            Return m_Pagina
        End Get
        Set(ByVal Value As Integer)
            m_Pagina = Value
        End Set
    End Property

    Public Property RegionDeImpresion() As RectangleF Implements I_Region.RegionDeImpresion
        Get
            Return m_R
        End Get
        Set(ByVal Value As RectangleF)
            m_R = Value
        End Set
    End Property
End Class

''' <summary>
''' Foot of every page: TextoDerecho, such as "Página 1 de 2", at the right of the rectangle.
''' </summary>
Public Class RegionPie
    Private Const ALTO_PIE As Integer = 30

    Private m_R As RectangleF
    Private m_TextoDerecho As String = ""
    Private m_Fuente As New Font("Arial", 8)

    Public ReadOnly Property AltoPie() As Integer
        Get
            Return ALTO_PIE
        End Get
    End Property

    Public Property TextoDerecho() As String
        Get
            Return m_TextoDerecho
        End Get
        Set(ByVal Value As String)
            m_TextoDerecho = Value
        End Set
    End Property

    Public Property RegionDeImpresion() As RectangleF
        Get
            Return m_R
        End Get
        Set(ByVal Value As RectangleF)
            m_R = Value
        End Set
    End Property

    Public Sub Imprimir(ByVal G As Graphics)
        G.Transform = New Drawing2D.Matrix
        G.Clip = New Region(m_R)
        Dim Formato As New StringFormat
        Formato.Alignment = StringAlignment.Far
        Formato.LineAlignment = StringAlignment.Center
        G.DrawString(m_TextoDerecho, m_Fuente, Brushes.Black, m_R, Formato)
    End Sub
End Class

''' <summary>
''' Documento starts a new page where it meets this region, which prints nothing.
''' </summary>
Public Class RegionSaltoDePagina
    Implements I_Region

    Private m_Pagina As Integer
    Private m_R As RectangleF
    Private m_DejarEspacio As Boolean

    Public Property DejarEspacio() As Boolean Implements I_Region.DejarEspacio
        Get
            Return m_DejarEspacio
        End Get
        Set(ByVal Value As Boolean)
            m_DejarEspacio = Value
        End Set
    End Property

    Public Function GetSize(ByVal TamañoMaximo As Size, ByVal G As Graphics) As Size Implements I_Region.GetSize
        Return New Size(0, 0)
    End Function

    Public Sub Imprimir(ByVal G As Graphics, ByVal Pagina As Integer) Implements I_Region.Imprimir
    End Sub

    Public Property Pagina() As Integer Implements I_Region.Pagina
        Get
            Return m_Pagina
        End Get
        Set(ByVal Value As Integer)
            m_Pagina = Value
        End Set
    End Property

    Public Property RegionDeImpresion() As RectangleF Implements I_Region.RegionDeImpresion
        Get
            Return m_R
        End Get
        Set(ByVal Value As RectangleF)
            m_R = Value
        End Set
    End Property
End Class
