''' <summary>
''' instance the cursor with adecuate icon
''' </summary>
Public Class Cursores
    ''' <summary>
    ''' Each cursor is created once for the whole type and shared by every caller.
    ''' </summary>
    Private Shared _Rotar As Windows.Forms.Cursor
    Private Shared _Lapiz As Windows.Forms.Cursor
    Private Shared _MoveAndDefault As Windows.Forms.Cursor
    Private Shared _Move As Windows.Forms.Cursor
    Private Shared _DesplazarFigura As Windows.Forms.Cursor

    ''' <summary>
    ''' run once for type, initialize the cursor parameters
    ''' </summary>
    Shared Sub New()
        ' Manifest resource names combine the root namespace with the file name, so this prefix
        ' must match the project's namespace.
        Dim prefixNamespace As String = "Dalnolix"
        ' GetManifestResourceStream returns Nothing for an unknown name. The Cursor constructor
        ' then throws, and any later use of this class fails with TypeInitializationException.
        Dim fileCursor As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(prefixNamespace & ".Rotar.ico")
        _Rotar = New Windows.Forms.Cursor(fileCursor)

        ' The same variable is reused for each stream, so only the last stream stays referenced.
        fileCursor = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(prefixNamespace & ".pencil.ico")
        _Lapiz = New Windows.Forms.Cursor(fileCursor)

        fileCursor = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(prefixNamespace & ".MoveAndDefault.ico")
        _MoveAndDefault = New Windows.Forms.Cursor(fileCursor)

        fileCursor = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(prefixNamespace & ".Move.ico")
        _Move = New Windows.Forms.Cursor(fileCursor)

        fileCursor = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(prefixNamespace & ".DesplazarFigura.ico")
        _DesplazarFigura = New Windows.Forms.Cursor(fileCursor)
    End Sub


    ''' <summary>
    ''' Every property returns the same shared instance. Disposing it would break the cursor for all
    ''' other users.
    ''' </summary>
    Public Shared ReadOnly Property MoveAndDefault() As Windows.Forms.Cursor
        Get
            Return Cursores._MoveAndDefault
        End Get
    End Property
    ''' <summary>
    ''' rotate cursor
    ''' </summary>
    Public Shared ReadOnly Property Rotar() As Windows.Forms.Cursor
        Get
            Return Cursores._Rotar
        End Get
    End Property
    ''' <summary>
    ''' pencil cursor
    ''' </summary>
    Public Shared ReadOnly Property Lapiz() As Windows.Forms.Cursor
        Get
            Return Cursores._Lapiz
        End Get
    End Property

    Public Shared ReadOnly Property Move() As Windows.Forms.Cursor
        Get
            Return Cursores._Move
        End Get
    End Property

    Public Shared ReadOnly Property DesplazarFigura() As Windows.Forms.Cursor
        Get
            Return Cursores._DesplazarFigura
        End Get
    End Property
End Class
