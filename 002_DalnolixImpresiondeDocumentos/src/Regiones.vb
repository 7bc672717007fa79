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
''' Text that takes the whole available width and the height of the text wrapped in it. It is
''' drawn on its own page only, centred when Centrar, framed when DibujarMarco.
''' </summary>
Public Class RegionTexto
    Implements I_Region

    Private m_Fuente As New Font("Arial", 10)

    Public Property Texto() As String = ""
    Public Property Centrar() As Boolean
    Public Property DibujarMarco() As Boolean
    Public Property DejarEspacio() As Boolean Implements I_Region.DejarEspacio
    Public Property Pagina() As Integer Implements I_Region.Pagina
    Public Property RegionDeImpresion() As RectangleF Implements I_Region.RegionDeImpresion

    Public Function GetSize(ByVal TamañoMaximo As Size, ByVal G As Graphics) As Size Implements I_Region.GetSize
        Dim Tamaño As SizeF = G.MeasureString(Texto, m_Fuente, TamañoMaximo.Width, GetFormato)
        Return New Size(TamañoMaximo.Width, CInt(Math.Ceiling(Tamaño.Height)))
    End Function

    Public Sub Imprimir(ByVal G As Graphics, ByVal Pagina As Integer) Implements I_Region.Imprimir
        If Me.Pagina <> Pagina Then Exit Sub
        G.Transform = New Drawing2D.Matrix
        G.Clip = New Region(RegionDeImpresion)
        G.DrawString(Texto, m_Fuente, Brushes.Black, RegionDeImpresion, GetFormato)
        If DibujarMarco Then
            G.DrawRectangle(Pens.Black, RegionDeImpresion.X, RegionDeImpresion.Y, RegionDeImpresion.Width - 1, RegionDeImpresion.Height - 1)
        End If
    End Sub

    Private Function GetFormato() As StringFormat
        Dim Formato As New StringFormat
        If Centrar Then Formato.Alignment = StringAlignment.Center
        Return Formato
    End Function
End Class

''' <summary>
''' Foot of every page: TextoDerecho, such as "Página 1 de 2", at the right of the rectangle.
''' </summary>
Public Class RegionPie
    Private m_Fuente As New Font("Arial", 8)

    Public ReadOnly Property AltoPie() As Integer = 30
    Public Property TextoDerecho() As String = ""
    Public Property RegionDeImpresion() As RectangleF

    Public Sub Imprimir(ByVal G As Graphics)
        G.Transform = New Drawing2D.Matrix
        G.Clip = New Region(RegionDeImpresion)
        Dim Formato As New StringFormat
        Formato.Alignment = StringAlignment.Far
        Formato.LineAlignment = StringAlignment.Center
        G.DrawString(TextoDerecho, m_Fuente, Brushes.Black, RegionDeImpresion, Formato)
    End Sub
End Class

''' <summary>
''' Documento starts a new page where it meets this region, which prints nothing.
''' </summary>
Public Class RegionSaltoDePagina
    Implements I_Region

    Public Property DejarEspacio() As Boolean Implements I_Region.DejarEspacio
    Public Property Pagina() As Integer Implements I_Region.Pagina
    Public Property RegionDeImpresion() As RectangleF Implements I_Region.RegionDeImpresion

    Public Function GetSize(ByVal TamañoMaximo As Size, ByVal G As Graphics) As Size Implements I_Region.GetSize
        Return New Size(0, 0)
    End Function

    Public Sub Imprimir(ByVal G As Graphics, ByVal Pagina As Integer) Implements I_Region.Imprimir
    End Sub
End Class
