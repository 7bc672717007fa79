' Lays out and prints a document made of a list of regions under a common header and footer, one
' sheet per call. ImprimirProximaPagina is called once per page with that page's Graphics and
' margin rectangle. On the first call it runs PrepararDocumento, which measures every region,
' gives it a page number and an absolute print rectangle, and counts the pages. Each call then
' advances the page counter and lets every region draw itself if it belongs to that page. It then
' draws the header and a footer carrying the page count. The layout state is shared by both
' methods and is reset after the last page.
Imports System.Drawing
Imports System.Drawing.Printing

#Region "Interfaces"
''' <summary>
''' Typed wrapper over CollectionBase that holds the document's regions in print order;
''' PrepararDocumento and ImprimirProximaPagina walk it front to back, so index order is layout
''' order.
''' </summary>
Public Class ColeccionDeRegiones
    Inherits CollectionBase

    Default Public Property Item(ByVal index As Integer) As I_Region
        Set(ByVal value As I_Region)
            List(index) = value
        End Set
        Get
            Return CType(List(index), I_Region)
        End Get
    End Property 'Item

    Public Function Add(ByVal value As I_Region) As Integer

        ' Return the location where 
        ' item added into array
        Return List.Add(value)

    End Function 'Add

    Public Function IndexOf(ByVal value As I_Region) As Integer

        ' Find the 0-based index of the requested object
        Return List.IndexOf(value)

    End Function 'IndexOf

    Public Sub Insert(ByVal index As Integer, _
                              ByVal value As I_Region)

        ' Insert an item into the list at the 
        ' specified index.
        List.Insert(index, value)

    End Sub 'Insert

    Public Sub Remove(ByVal value As I_Region)

        ' Remove the specified item from the list.
        List.Remove(value)

    End Sub 'Remove

    Public Function Contains(ByVal value As I_Region) As Boolean

        Return List.Contains(value)

    End Function 'Contains

    Protected Overrides Sub OnInsert(ByVal index As Integer, _
                                             ByVal value As Object)

        If value.GetType() IsNot GetType(I_Region) Then
        End If

    End Sub 'OnInsert

    Protected Overrides Sub OnRemove(ByVal index As Integer, _
                                             ByVal value As Object)
        If value.GetType() IsNot GetType(I_Region) Then
        End If

    End Sub 'OnRemove

    Protected Overrides Sub OnSet(ByVal index As Integer, _
                                          ByVal oldValue As Object, _
                                          ByVal newValue As Object)
        If newValue.GetType() IsNot GetType(I_Region) Then
        End If

    End Sub 'OnSet

    Protected Overrides Sub OnValidate(ByVal value As Object)

        If value.GetType() IsNot GetType(I_Region) Then
        End If 'value.GetType() <> GetType(I_Region)

    End Sub 'OnValidate

End Class 'ColeccionDeRegiones

#End Region

#Region "Documento"
Public Class Documento

    ''' <summary>
    ''' Body regions in the order they are stacked; a RegionSaltoDePagina entry forces the regions
    ''' after it onto a new page.
    ''' </summary>
    Private _Regiones As New ColeccionDeRegiones
    ''' <summary>
    ''' Header drawn at the top of every page; it can be replaced through Encabezado, for example
    ''' with a region built by EncabezadoService.
    ''' </summary>
    Private _Encabezado As I_Region = New RegionEncabezado
    Private _Pie As New RegionPie
    ''' <summary>
    ''' Vertical gap in page units between spaced regions, also subtracted once from the usable page
    ''' height.
    ''' </summary>
    Private _SeparacionEntreRegiones As Integer = 10
    ''' <summary>
    ''' Layout state: DocumentoPreparado says PrepararDocumento has run for the current print pass,
    ''' PaginaActual is the last page printed and CantidadPaginas is the total found by the layout.
    ''' </summary>
    Private DocumentoPreparado As Boolean = False
    Private PaginaActual As Integer = 0
    Private CantidadPaginas As Integer = 0

    Public ReadOnly Property Regiones() As ColeccionDeRegiones
        Get
            Return _Regiones
        End Get
    End Property 'Regiones

    Public Property Encabezado() As I_Region
        Get
            Return Me._Encabezado
        End Get
        Set(ByVal value As I_Region)
            Me._Encabezado = value
        End Set
    End Property

    Public ReadOnly Property Pie() As RegionPie
        Get
            Return _Pie
        End Get
    End Property 'Pie

    Public Property SeparacionEntreRegiones() As Integer
        Get
            Return _SeparacionEntreRegiones
        End Get
        Set(ByVal value As Integer)
            _SeparacionEntreRegiones = value
        End Set
    End Property

    ''' <summary>
    ''' Prints the next page and returns True while more pages follow, the shape a PrintPage handler
    ''' needs for HasMorePages. Layout is computed only on the first call, from that call's margins
    ''' and Graphics, so later pages reuse those rectangles.
    ''' </summary>
    Public Function ImprimirProximaPagina(ByVal G As Graphics, ByVal MarginBounds As Rectangle) As Boolean
        If Not DocumentoPreparado Then
            PrepararDocumento(MarginBounds, G)
        End If

        PaginaActual += 1

        ' Every region gets the call; those whose Pagina differs from PaginaActual are expected to
        ' draw nothing.
        For Each R As I_Region In Regiones
            R.Imprimir(G, PaginaActual)
        Next 'R As Region


        Pie.TextoDerecho = "Página " & PaginaActual.ToString & " de " & CantidadPaginas.ToString
        ' The header is forced to page 1 and drawn as page 1, so a header that skips pages other
        ' than its own, as REncabezado does, still appears on every sheet.
        Encabezado.Pagina = 1
        Encabezado.Imprimir(G, 1)
        Pie.Imprimir(G)

        ' On the last page the flag is cleared, so the next print pass lays the document out again
        ' and restarts at page 1.
        If PaginaActual < CantidadPaginas Then
            Return True
        Else
            DocumentoPreparado = False
            Return False
        End If

    End Function 'ImprimirProximaPagina

    ''' <summary>
    ''' Gives each region a page and an absolute print rectangle by stacking regions top-down below
    ''' the header. Usable height per page is the margin height minus the header height, the footer
    ''' height and one gap. Example: margin height 1000, header 80, footer 40 and gap 10 give 870. A
    ''' 300-high region at yPosicion 700 does not fit in the 170 left, so it moves to a new page at
    ''' yPosicion 0.
    ''' </summary>
    Private Sub PrepararDocumento(ByVal MarginBounds As Rectangle, ByVal G As Graphics)
        Dim RegionesAltoMaximo As Integer
        Dim NuevaPagina As Boolean
        Dim AnchoMaximo As Integer = MarginBounds.Width

        Dim yPosicion, Page As Integer

        Dim TamañoEncabezado As Size, TamañoPaginaDisponible As Size

        ' Obtener tamaño espacio disponible
        TamañoEncabezado = Encabezado.GetSize(New Size(AnchoMaximo, 100), G)
        ' The header is measured first because its height shrinks the room left for regions; the
        ' 100 passed as height is only a bound offered to the header.
        RegionesAltoMaximo = MarginBounds.Height - TamañoEncabezado.Height - Pie.AltoPie - SeparacionEntreRegiones
        TamañoPaginaDisponible = New Size(AnchoMaximo, RegionesAltoMaximo)

        ' Obtener y ajustar recuadros de impresión
        ' Primero demarco la última línea usada para imprimir
        yPosicion = 0

        ' También guardo el número de página
        ' en que se encuentra la línea yPosicion

        Page = 1

        Dim TamañoRegion As Size
        For Each R As I_Region In Regiones
            ' Page break marker: it starts a new page and gets no rectangle or page of its own.
            If TypeOf (R) Is RegionSaltoDePagina Then
                Page = Page + 1
                yPosicion = 0
            Else
                TamañoRegion = R.GetSize(TamañoPaginaDisponible, G)

                ' Tomar encuenta la posibilidad
                ' de imprimir toda la region en la siguente página
                If ((TamañoRegion.Height > (RegionesAltoMaximo - yPosicion)) And (TamañoRegion.Height <= RegionesAltoMaximo)) Then
                    Page = Page + 1
                    yPosicion = 0
                End If

                NuevaPagina = False
                ' With DejarEspacio, the region sits one gap below the previous one and the gap is
                ' added after it too. Without it, regions touch, except that a region starting a
                ' page is pushed down 10. Either way X centers the region: a region 600 wide
                ' inside margins 800 wide starts 100 past MarginBounds.X.
                If R.DejarEspacio Then
                    R.RegionDeImpresion = New RectangleF(MarginBounds.X + ((AnchoMaximo - TamañoRegion.Width) / 2), SeparacionEntreRegiones + MarginBounds.Y + yPosicion + TamañoEncabezado.Height, TamañoRegion.Width, Math.Min(TamañoRegion.Height, TamañoPaginaDisponible.Height))
                    yPosicion = yPosicion + (TamañoRegion.Height + SeparacionEntreRegiones)
                Else
                    If yPosicion = 0 Then
                        yPosicion = 10
                    End If
                    R.RegionDeImpresion = New RectangleF(MarginBounds.X + ((AnchoMaximo - TamañoRegion.Width) / 2), MarginBounds.Y + yPosicion + TamañoEncabezado.Height, TamañoRegion.Width, Math.Min(TamañoRegion.Height, TamañoPaginaDisponible.Height))
                    yPosicion = yPosicion + TamañoRegion.Height
                End If

                R.Pagina = Page

            End If
        Next

        ' Prepara documento completo
        PaginaActual = 0
        ' Page is the last page any region reached, so an empty list still yields one page.
        CantidadPaginas = Page
        DocumentoPreparado = True

        ' Header and footer rectangles span the full margin width at the top and bottom edges.
        Encabezado.RegionDeImpresion = New RectangleF(MarginBounds.X, MarginBounds.Y, MarginBounds.Width, TamañoEncabezado.Height)
        Pie.RegionDeImpresion = New Rectangle(MarginBounds.X, MarginBounds.Bottom - Pie.AltoPie, MarginBounds.Width, Pie.AltoPie)
    End Sub


End Class 'Documento
#End Region
