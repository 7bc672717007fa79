' Holds the header data that EncabezadoService saves and loads: a company name, up to six text
' lines and an optional logo, each behind a plain property. It is Serializable because the whole
' object, logo included, is written with BinaryFormatter. It is Friend, so only this assembly
' creates or reads it.
Imports System.Drawing

''' <summary>
''' The binder in EncabezadoService matches this class by its full name, so renaming or moving it
''' makes existing header files fail to load and fall back to the defaults.
''' </summary>
<Serializable()> Friend Class InfEncabezado
    Private m_Empresa As String
    Private m_Linea1 As String
    Private m_Linea2 As String
    Private m_Linea3 As String
    Private m_Linea4 As String
    Private m_Linea5 As String
    Private m_Linea6 As String
    ''' <summary>
    ''' Serialized along with the object; when reading, the binder admits only Image types from
    ''' System.Drawing for it.
    ''' </summary>
    Private m_Logo As Image

    Public Property Empresa() As String
        Set(ByVal Value As String)
            Me.m_Empresa = Value
        End Set
        Get
            Return Me.m_Empresa
        End Get
    End Property
    Public Property Linea1() As String
        Set(ByVal Value As String)
            Me.m_Linea1 = Value
        End Set
        Get
            Return Me.m_Linea1
        End Get
    End Property
    Public Property Linea2() As String
        Set(ByVal Value As String)
            Me.m_Linea2 = Value
        End Set
        Get
            Return Me.m_Linea2
        End Get
    End Property
    Public Property Linea3() As String
        Set(ByVal Value As String)
            Me.m_Linea3 = Value
        End Set
        Get
            Return Me.m_Linea3
        End Get
    End Property
    Public Property Linea4() As String
        Set(ByVal Value As String)
            Me.m_Linea4 = Value
        End Set
        Get
            Return Me.m_Linea4
        End Get
    End Property
    Public Property Linea5() As String
        Set(ByVal Value As String)
            Me.m_Linea5 = Value
        End Set
        Get
            Return Me.m_Linea5
        End Get
    End Property
    Public Property Linea6() As String
        Set(ByVal Value As String)
            Me.m_Linea6 = Value
        End Set
        Get
            Return Me.m_Linea6
        End Get
    End Property
    Public Property Logo() As Image
        Set(ByVal Value As Image)
            Me.m_Logo = Value
        End Set
        Get
            Return Me.m_Logo
        End Get
    End Property
End Class 'InfEncabezado
