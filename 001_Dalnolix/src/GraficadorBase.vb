''' <summary>
''' A double-buffered drawing surface that skips its full redraw while it is being resized or while
''' a batch update is open. During a resize, each paint only clears the background; after a 50 ms
''' pause the timer sets redibujar and repaints, so the base OnPaint runs and raises Paint for
''' whatever draws the items. BeginUpdate/EndUpdate and the Actualizar overloads control when
''' repaints happen. The control takes focus when the mouse enters, and it reports keys through its
''' own On_KeyDown/On_KeyUp events.
''' </summary>
Public Class GraficadorBase
    Inherits UserControl


    ''' <summary>
    ''' Debounce timer for resizes, one-shot in practice because Tick stops it.
    ''' </summary>
    Private WithEvents T As Timer

    ''' <summary>
    ''' False means OnPaint only clears to BackColor; True means the base OnPaint runs and the items
    ''' are drawn.
    ''' </summary>
    Private redibujar As Boolean = False
    ''' <summary>
    ''' Separates the first Resize, which draws at once, from later ones, which are deferred.
    ''' </summary>
    Private FormCreado As Boolean = False
    Private _ActualizarPorRegiones As Boolean = True
    Protected FocoOnMe As Boolean

#Region "EventosTeclado"
    Protected Friend Event On_KeyDown(ByVal letra As Keys)
    Protected Friend Event On_KeyUp(ByVal letra As Keys)
#End Region

    Private Sub T_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T.Tick
        'esto hace el timer T
        T.Stop()

        ' Set before Refresh so this paint is the full one.
        redibujar = True
        Me.Refresh()
    End Sub


    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        ' While BeginUpdate is open, nothing at all is painted, not even the cleared background.
        If Me.Actualizando Then
            Exit Sub
        End If

        If redibujar = False Then
            pe.Graphics.Clear(Me.BackColor)
        End If

        If redibujar = True Then
            MyBase.OnPaint(pe)  'esto llama las funciones adicionales que dibujan los items adicionales
        End If
    End Sub

    Private Sub GraficadorBase_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If Me.FormCreado = False Then
            FormCreado = True
            redibujar = True

            Me.Refresh()
        Else
            ' A drag that fires Resize every 20 ms keeps restarting the 50 ms timer, so items are
            ' redrawn only once, 50 ms after the last resize.
            Me.redibujar = False

            T.Stop()
            T.Start()
        End If
    End Sub

    Public Sub New()
        'http://msdn.microsoft.com/en-us/library/12et2z7k.aspx
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.EnableNotifyMessage, True)

        T = New Timer
        T.Interval = 50
    End Sub


    Private Property visible As Boolean
        Get

        End Get

        Set(ByVal value As Boolean)

        End Set
    End Property

    Private _Actualizando As Boolean = False
    Protected Property Actualizando() As Boolean
        Get
            Return _Actualizando
        End Get
        Set(ByVal value As Boolean)
            _Actualizando = value
        End Set
    End Property

    Public Sub BeginUpdate()
        Me.Actualizando = True
    End Sub
    Public Sub EndUpdate()
        Me.Actualizando = False
        ' The refresh is needed because paints skipped during the update are never replayed.
        Me.Refresh()
    End Sub

    Public Sub Actualizar()
        If Me.Actualizando Then Return
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Hace un refresh explicito del control pasando la región. Evita tener que 
    ''' refrescar cada control conectado al panel
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Actualizar(ByVal Region As System.Drawing.Region)
        If Me.Actualizando Then Return

        If Me.ActualizarPorRegiones Then
            ' Update paints the invalidated area synchronously, before the method returns.
            Me.Invalidate(Region)
            Me.Update()
        Else
            Me.Refresh()
        End If

    End Sub

    Public Property ActualizarPorRegiones() As Boolean
        Get
            Return _ActualizarPorRegiones
        End Get
        Set(ByVal value As Boolean)
            _ActualizarPorRegiones = value
        End Set
    End Property

    Private Sub GraficadorBase_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Grabs focus on hover so key events arrive without a click.
        Me.Focus()
        FocoOnMe = True
    End Sub

    Private Sub GraficadorBase_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        FocoOnMe = True
    End Sub

    Private Sub GraficadorBase_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        FocoOnMe = False
    End Sub


    Private Sub GraficadorBase_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        FocoOnMe = False
    End Sub


    Protected Overrides Sub OnPreviewKeyDown(ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        ' This compares KeyData, so Shift+Left (Keys.Left Or Keys.Shift) does not match. It takes
        ' the normal path, and KeyDown reports it as Left.
        If e.KeyData = Keys.Left Or e.KeyData = Keys.Right Then
            RaiseEvent On_KeyDown(e.KeyData)
        Else
            MyBase.OnPreviewKeyDown(e)
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Left Or keyData = Keys.Right Then
            ' Returning True marks plain Left/Right as handled, so they don't move focus and
            ' KeyDown doesn't report them a second time.
            Return True
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function

    Private Sub GraficadorBase_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyCode drops modifier bits, so Shift+A arrives as A.
        RaiseEvent On_KeyDown(e.KeyCode)
    End Sub

    Private Sub GraficadorBase_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        RaiseEvent On_KeyUp(e.KeyCode)
    End Sub
End Class
