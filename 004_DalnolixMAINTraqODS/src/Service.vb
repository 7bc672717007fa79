Imports Dalnolix.MAINTraqODS.Entity
Imports System.IO
Imports System.Drawing

Public Class Service
    Private Const STRINGID_ODS As String = "ARCHIVO ODS"
    Private Const STRINGID_ODM As UInt32 = 5063759UI
    Private Const VERSION As Int32 = 200

#Region "Funciones SharedPublic para leer desde archivos"
    Public Shared Function GetFigure(ByVal File As String, ByVal F As FiguraODS) As Entity.ResultadoLectura
        'recibe el archivo desde la capa USI y devuelve el objeto figura poblado
        Dim BR As BinaryReader
        Dim FS As FileStream
        Dim IdArchivo() As Char
        Dim Retorno As Entity.ResultadoLectura = Entity.ResultadoLectura.Ok

        Try
            FS = New FileStream(File, FileMode.Open, FileAccess.Read)
            BR = New BinaryReader(FS)
            'Leo los primeros once siempre y los comparo con el tag de archivo que es "ARCHIVO ODS"
            IdArchivo = BR.ReadChars(STRINGID_ODS.Length)
            ' A file shorter than the tag returns fewer chars and fails this comparison,
            ' giving ErrorArchivo.
            If New String(IdArchivo) = STRINGID_ODS Then
                'Leer Versión
                Dim VersionLeida As Int32 = BR.ReadInt32
                If VersionLeida > VERSION Then
                    Retorno = Entity.ResultadoLectura.ArchivoMasNuevo
                    ' Exit Try still reaches the close block below, with F left untouched
                    ' apart from its reset collections.
                    Exit Try
                End If
                F.Nombre = IO.Path.GetFileNameWithoutExtension(File)
                'vacio las colecciones porque leer puntos hace F,Puntos.clear
                'Leo Puntos
                LeerPuntos(BR, F.Puntos)
                'Leo Vinculos
                If LeerVinculos(BR, F.Puntos, F.Vinculos) Then
                    Retorno = Entity.ResultadoLectura.ErrorDatos
                End If
                'leo etiquetas
                LeerEtiquetas(BR, F.Etiquetas)
                'leo mediciones
                LeerMedicionesODS(BR, F.MedicionesODS)
                'leo imagen (sólo versión 2)

                If VersionLeida >= VERSION Then
                    ' Only files of the current version carry the image block. Older files go
                    ' from the measurements straight to the checksum.
                    F.Imagen = LeerImagen(BR, FS)
                    F.ImagenPhi = BR.ReadSingle
                    F.ImagenTita = BR.ReadSingle
                Else
                    F.Imagen = Nothing
                End If

                'veo si el archivo está corrupto
                If Not VerificarCheckSum(BR, FS) Then
                    F.Puntos.Clear()
                    F.Vinculos.Clear()
                    F.Etiquetas.Clear()
                    F.MedicionesODS.Clear()
                    F.Nombre = "Nueva Figura"
                    Retorno = Entity.ResultadoLectura.ErrorLectura
                End If
            Else
                'NO es un archivo ods
                Retorno = Entity.ResultadoLectura.ErrorArchivo
            End If
        Catch ex As Exception
            Retorno = Entity.ResultadoLectura.ErrorLectura
            F.Puntos.Clear()
            F.Vinculos.Clear()
            F.Etiquetas.Clear()
            F.MedicionesODS.Clear()
            F.Imagen = Nothing
            ' The Catch restores these values, including viewing angles of 135.
            F.ImagenTita = 135
            F.ImagenPhi = 135
            F.Nombre = "Nueva Figura"
        End Try

        ' If the stream was never opened, BR and FS are Nothing and Close throws. That
        ' exception is swallowed here.
        Try
            BR.Close()
            FS.Close()
        Catch
            'si falló arriba no hay den ve.. entonces capo...
        End Try
        Return Retorno
    End Function

    Private Shared Function LeerString(ByVal BR As BinaryReader) As String
        Dim Length As Int32 = BR.ReadInt32
        ' The prefix is a char count, not a byte count, matching GuardarString.
        Return New String(BR.ReadChars(Length))
    End Function

    Private Shared Function LeerFecha(ByVal BR As BinaryReader) As Date
        Dim Año As Int32 = BR.ReadInt32, Mes As Int32 = BR.ReadInt32, Dia As Int32 = BR.ReadInt32
        Dim Hora As Int32 = BR.ReadInt32, Min As Int32 = BR.ReadInt32, Seg As Int32 = BR.ReadInt32
        Dim F As Date = New Date(Año, Mes, Dia, Hora, Min, Seg)
        ' Dates are stored as UTC components (see GuardarFecha). The Unspecified-kind value
        ' built here is taken as UTC and turned to local time. Sub-second parts are not
        ' stored. Invalid components throw, and the caller's Catch handles it.
        Return F.ToLocalTime
    End Function
    Private Shared Sub LeerPuntos(ByVal BR As BinaryReader, ByVal Puntos As ColeccionDePuntos)
        'el primer int32 es la cantidad de Puntos, que son un id, nro y 6 singles
        Puntos.Clear()
        ' Record layout: Id Int32, Numero Int32, X/Y/Z Singles, then one indicator byte per
        ' axis.
        Dim CantPuntos As Int32 = BR.ReadInt32
        For n = 1 To CantPuntos
            Dim P As New Punto
            P.Id = BR.ReadInt32
            P.Numero = BR.ReadInt32
            P.X = BR.ReadSingle
            P.Y = BR.ReadSingle
            P.Z = BR.ReadSingle
            Dim HayMedX, HayMedY, HayMedZ As Boolean
            Dim SentidoMedicionX As Single, SentidoMedicionY As Single, SentidoMedicionZ As Single

            GetSentidoMedicion(BR.ReadByte, HayMedX, SentidoMedicionX)
            GetSentidoMedicion(BR.ReadByte, HayMedY, SentidoMedicionY)
            GetSentidoMedicion(BR.ReadByte, HayMedZ, SentidoMedicionZ)

            P.SetSentidoX(HayMedX, SentidoMedicionX)
            P.SetSentidoY(HayMedY, SentidoMedicionY)
            P.SetSentidoZ(HayMedZ, SentidoMedicionZ)

            Puntos.Add(P)
        Next
    End Sub
    Private Shared Sub GetSentidoMedicion(ByVal IndicadorMedicion As Byte, ByRef HayMed As Boolean, ByRef Sentido As Single)
        ' 0 means no measurement, 1 means direction +1, any other value means -1. Mirrors
        ' GetIndicadorMedicion.
        If IndicadorMedicion = 0 Then
            HayMed = False
        Else
            HayMed = True
            If IndicadorMedicion = 1 Then
                Sentido = 1
            Else
                Sentido = -1
            End If
        End If

    End Sub
    Private Shared Function LeerVinculos(ByVal BR As BinaryReader, ByVal Puntos As ColeccionDePuntos, ByVal Vinculos As ColeccionDeVinculos) As Boolean
        'el primer int32 es la cantidad de Vinculos, que son un id al punto inicio y al final
        Vinculos.Clear()
        Dim CantVinculos As Int32 = BR.ReadInt32
        Dim Error_ As Boolean = False
        For n As Int32 = 1 To CantVinculos
            ' Both ids are always consumed, so the stream stays aligned for the labels that
            ' follow.
            Dim Id1 As Int32 = BR.ReadInt32
            Dim Id2 As Int32 = BR.ReadInt32
            Dim PA As Punto = Nothing, PB As Punto = Nothing
            'me clavo en tres por que no tenemos los punteros
            For Each P As Punto In Puntos
                If P.Id = Id1 Then PA = P
                If P.Id = Id2 Then PB = P
            Next
            If PA Is Nothing Or PB Is Nothing Then
                Error_ = True
            Else
                Vinculos.Add(New Vinculo(PA, PB))
            End If
        Next
        Return Error_
    End Function
    Private Shared Sub LeerEtiquetas(ByVal BR As BinaryReader, ByVal Etiquetas As ColeccionDeEtiquetas)
        'el primer int32 es la cantidad de Etiquetas, que son tres singles y un string
        Etiquetas.Clear()
        Dim CantEtiquetas As Int32 = BR.ReadInt32
        For n As Int32 = 1 To CantEtiquetas
            Dim E As New Etiqueta
            E.X = BR.ReadSingle
            E.Y = BR.ReadSingle
            E.Z = BR.ReadSingle
            E.Texto = LeerString(BR)
            Etiquetas.Add(E)
        Next
    End Sub
    ''' <summary>
    ''' Appends to the collection. Unlike the other readers, it does not clear it first.
    ''' </summary>
    Private Shared Sub LeerMedicionesODS(ByVal BR As BinaryReader, ByVal MedicionesODS As ColeccionDeMedicionesODS)
        'el primer int32 es la cantidad de Ensayos, que son un string, una fecha, un int32, otro string, y un int32 con
        'la cantidad de datos medicion punto que a su vez son un int32, 6 singles y 3 indicadores de ausencia que son bytes
        Dim CantEnsayos As Int32 = BR.ReadInt32
        For n As Int32 = 1 To CantEnsayos
            Dim Ensayo As New MedicionODS
            Ensayo.Nombre = LeerString(BR)
            Ensayo.Fecha = LeerFecha(BR)
            Ensayo.CPM = BR.ReadInt32
            Ensayo.Comentarios = LeerString(BR)
            Ensayo.MedicionesDePunto.Clear()
            Dim CantMedsDePunto As Int32 = BR.ReadInt32
            ' Each point record is an Int32 point number and six Singles: three amplitudes,
            ' then three phases.
            For i As Int32 = 1 To CantMedsDePunto
                Dim MDP As New MedicionDePunto
                MDP.Punto = BR.ReadInt32
                MDP.Amp_X = BR.ReadSingle
                MDP.Amp_Y = BR.ReadSingle
                MDP.Amp_Z = BR.ReadSingle
                MDP.Fase_X = BR.ReadSingle
                MDP.Fase_Y = BR.ReadSingle
                MDP.Fase_Z = BR.ReadSingle
                Ensayo.MedicionesDePunto.Add(MDP)
            Next
            MedicionesODS.Add(Ensayo)
        Next
    End Sub
    Private Shared Function LeerImagen(ByVal BR As BinaryReader, ByVal FS As FileStream) As Image
        ' Layout: Int64 byte count, the image bytes, then two Singles with the angles. A count
        ' of 0 means there is no picture and no image bytes.
        Dim Longitud As Int64 = BR.ReadInt64
        Dim Inicio As Int64 = FS.Position
        If Longitud = 0 Then Return Nothing

        Dim MS As New MemoryStream
        ' Copies the whole rest of the file, including the angles and checksum. It is then cut
        ' to Longitud, and FS is moved back to just past the image so the angle reads stay
        ' aligned.
        BR.BaseStream.CopyTo(MS)
        MS.SetLength(Longitud)
        FS.Seek(Longitud + Inicio, SeekOrigin.Begin)
        MS.Position = 0

        Dim Img As Image
        Try
            Img = Image.FromStream(MS)
        Catch ex As Exception
            Img = Nothing
        End Try

        Return Img
    End Function
#End Region
#Region "Funciones SharedPublic para guardar a archivos"

    Public Shared Function GuardarFigura(ByVal F As FiguraODS, ByVal File As String) As Boolean
        Dim BW As BinaryWriter
        Dim FS As FileStream
        Try
            ' ReadWrite is needed because GrabarChecksum reads the written bytes back through
            ' the same stream before appending the checksum. FileMode.Create truncates any
            ' existing file, so the partial file is deleted on failure.
            FS = New FileStream(File, FileMode.Create, FileAccess.ReadWrite)
            BW = New BinaryWriter(FS)
            'Escribo el string de identificación del archivo
            BW.Write(CType(STRINGID_ODS, Char()))
            'Escribo la versión del archivo
            BW.Write(VERSION)
            'Escribo las colecciones de puntos, vínculos, etiquetas medición y la imagen
            GuardarPuntos(F.Puntos, BW)
            ' Sections are written in the same order GetFigure reads them. Links store only
            ' point ids, so every linked point must be in F.Puntos for the file to read back
            ' without ErrorDatos.
            GuardarVinculos(F.Vinculos, BW)
            GuardarEtiquetas(F.Etiquetas, BW)
            GuardarMedicionesODS(F.MedicionesODS, BW)
            GuardarImagen(F, BW)
            'Guardo el checkSum
            GrabarChecksum(FS, BW)
            BW.Close()
            FS.Close()
            Return True
        Catch ex As Exception
            'si hay una excepción verifico si ya abrí el file
            Try
                BW.Close()
                FS.Close()
            Catch
                'no importa que haya error, pero tengo que tratar de cerrarlo
            End Try
            IO.File.Delete(File)
            Return False
        End Try
    End Function
    Private Shared Sub GuardarString(ByVal S As String, ByVal BW As BinaryWriter)
        'Guardo el string como N chars mas el tamaño en int32 delante
        If S Is Nothing Then
            ' Nothing is written as length 0, so it reads back as an empty string, not
            ' Nothing.
            BW.Write(0I)
            Exit Sub
        End If
        Dim C As Char() = S
        BW.Write(S.Length)
        BW.Write(C)
    End Sub
    Private Shared Sub GuardarFecha(ByVal Fecha As Date, ByVal BW As BinaryWriter)
        Dim F As Date = Fecha.ToUniversalTime
        BW.Write(F.Year) : BW.Write(F.Month) : BW.Write(F.Day)
        BW.Write(F.Hour) : BW.Write(F.Minute) : BW.Write(F.Second)
    End Sub
    Private Shared Sub GuardarPuntos(ByVal Puntos As ColeccionDePuntos, ByVal BW As BinaryWriter)
        'el primer int32 es la cantidad de Puntos, que son un id, nro y 6 singles
        BW.Write(Puntos.Count)
        For Each P As Punto In Puntos
            BW.Write(P.Id)
            BW.Write(P.Numero)
            BW.Write(P.X)
            BW.Write(P.Y)
            BW.Write(P.Z)
            BW.Write(GetIndicadorMedicion(P.HayMedX, P.SentidoX))
            BW.Write(GetIndicadorMedicion(P.HayMedY, P.SentidoY))
            BW.Write(GetIndicadorMedicion(P.HayMedZ, P.SentidoZ))
        Next
    End Sub
    Private Shared Function GetIndicadorMedicion(ByVal HayMed As Boolean, ByVal Sentido As Single) As Byte
        If HayMed = False Then
            Return 0
        ElseIf Sentido = 1 Then
            Return 1
        Else
            Return 2
        End If

    End Function
    Private Shared Sub GuardarVinculos(ByVal Vinculos As ColeccionDeVinculos, ByVal BW As BinaryWriter)
        'el primer int32 es la cantidad de Vinculos, que son dos int32 con los ids del punto
        BW.Write(Vinculos.Count)
        For Each V As Vinculo In Vinculos
            BW.Write(V.PuntoA.Id)
            BW.Write(V.PuntoB.Id)
        Next
    End Sub
    Private Shared Sub GuardarEtiquetas(ByVal Etiquetas As ColeccionDeEtiquetas, ByVal BW As BinaryWriter)
        'el primer int32 es la cantidad de Etiquetas, que son tres singles y un string
        BW.Write(Etiquetas.Count)
        For Each E As Etiqueta In Etiquetas
            BW.Write(E.X)
            BW.Write(E.Y)
            BW.Write(E.Z)
            GuardarString(E.Texto, BW)
        Next
    End Sub
    Private Shared Sub GuardarMedicionesODS(ByVal MedicionesODS As ColeccionDeMedicionesODS, ByVal BW As BinaryWriter)
        'el primer int32 es la cantidad de Ensayos, que son un string, una fecha, un int32, otro string, y un int32 con
        'la cantidad de datos medicion punto que a su vez son un int32, 6 singles y 3 indicadores de ausencia que son bytes
        BW.Write(MedicionesODS.Count)
        ' The field order here must match LeerMedicionesODS exactly, or every later section
        ' misreads.
        For Each Ensayo As MedicionODS In MedicionesODS
            GuardarString(Ensayo.Nombre, BW)
            GuardarFecha(Ensayo.Fecha, BW)
            BW.Write(Ensayo.CPM)
            GuardarString(Ensayo.Comentarios, BW)
            BW.Write(Ensayo.MedicionesDePunto.Count)
            For Each MDP As MedicionDePunto In Ensayo.MedicionesDePunto
                BW.Write(MDP.Punto)
                BW.Write(MDP.Amp_X)
                BW.Write(MDP.Amp_Y)
                BW.Write(MDP.Amp_Z)
                BW.Write(MDP.Fase_X)
                BW.Write(MDP.Fase_Y)
                BW.Write(MDP.Fase_Z)
            Next
        Next
    End Sub
    Private Shared Sub GuardarImagen(ByVal F As FiguraODS, ByVal BW As BinaryWriter)

        If F.Imagen Is Nothing Then
            BW.Write(0L)
        Else
            Dim MS As New MemoryStream
            ' The picture is always re-encoded as JPEG, whatever its source format.
            F.Imagen.Save(MS, Drawing.Imaging.ImageFormat.Jpeg)
            MS.Flush()
            BW.Write(MS.Length)
            MS.Seek(0, SeekOrigin.Begin)
            ' The length prefix must reach the stream before the raw bytes are copied straight
            ' to the base stream.
            BW.Flush()
            MS.CopyTo(BW.BaseStream)
            BW.Flush()
        End If
        ' Phi is written before Tita, the same order GetFigure reads them.
        BW.Write(F.ImagenPhi)
        BW.Write(F.ImagenTita)
        BW.Flush()
    End Sub
#End Region
#Region "Funciones SharedPublic para leer archivos *.ODM (mediciones solamente)"
    Public Shared Function CargarMediciones(ByVal File As String, ByRef MedicionesODS As ColeccionDeMedicionesODS) As Entity.ResultadoLectura
        Dim BR As BinaryReader
        Dim FS As FileStream
        Dim Retorno As Entity.ResultadoLectura = Entity.ResultadoLectura.Ok
        ' The collection is cleared before opening, so it must not be Nothing, and it ends
        ' empty on any failure.
        MedicionesODS.Clear()
        Try
            FS = New FileStream(File, FileMode.Open, FileAccess.Read)
            BR = New BinaryReader(FS)
            'Leo los primeros cuatro y los comparo con la identificación de archivo Odm, si OK PROSIGO
            Dim IdArchivo As UInt32 = BR.ReadUInt32, VersionLeida As Int32
            If IdArchivo = STRINGID_ODM Then
                'Leer Versión
                VersionLeida = BR.ReadInt32
                If VersionLeida > VERSION Then
                    Retorno = Entity.ResultadoLectura.ArchivoMasNuevo
                    Exit Try
                End If
                LeerEnsayos(BR, MedicionesODS)
                'veo si el archivo está corrupto
                If Not VerificarCheckSum(BR, FS) Then
                    MedicionesODS.Clear()
                    Retorno = Entity.ResultadoLectura.ErrorLectura
                End If
            Else
                Retorno = Entity.ResultadoLectura.ErrorArchivo
            End If
        Catch ex As Exception
            MedicionesODS.Clear()
            Retorno = Entity.ResultadoLectura.ErrorLectura
        End Try

        Try
            BR.Close()
            FS.Close()
        Catch
            'si falló arriba no hay den ve.. entonces capo...
        End Try
        Return Retorno
    End Function
    Private Shared Sub LeerEnsayos(ByVal BR As BinaryReader, ByVal MedicionesODS As ColeccionDeMedicionesODS)
        'En esencia, tengo que leer los datos de las mediciones por punto de los ODM
        Dim CantEnsayos As Int32 = BR.ReadInt32
        For i As Int32 = 1 To CantEnsayos
            Dim Ensayo As New MedicionODS
            ' ODM run names are a fixed 32 chars, and any padding stays in the name. ODM runs
            ' have no comments field.
            Ensayo.Nombre = New String(BR.ReadChars(32))
            Ensayo.Fecha = LeerFecha(BR)
            Ensayo.CPM = BR.ReadInt32
            Ensayo.MedicionesDePunto.Clear()
            Dim CantMedsDePunto As Int32 = BR.ReadInt32
            'Leer los datos: Id del Punto, 
            For x As Int32 = 1 To CantMedsDePunto
                ' Each ODM record gives one axis of one point. Records for the same point are
                ' merged into a single MedicionDePunto.
                Dim Punto As Int32 = BR.ReadInt32, Eje As Byte = BR.ReadByte, Amplitud As Single = BR.ReadSingle, Fase As Single = BR.ReadSingle
                Dim MDP As New MedicionDePunto, Existente As Boolean = False
                For Each m As MedicionDePunto In Ensayo.MedicionesDePunto
                    If m.Punto = Punto Then
                        MDP = m
                        Existente = True
                        Exit For
                    End If
                Next
                ' Axis 1, 2 and 3 fill X, Y and Z. Any other axis value sets nothing, but a
                ' new point is still added.
                If Eje = 1 Then
                    MDP.Amp_X = Amplitud
                    MDP.Fase_X = Fase
                End If
                If Eje = 2 Then
                    MDP.Amp_Y = Amplitud
                    MDP.Fase_Y = Fase
                End If
                If Eje = 3 Then
                    MDP.Amp_Z = Amplitud
                    MDP.Fase_Z = Fase
                End If

                If Not Existente Then
                    MDP.Punto = Punto
                    Ensayo.MedicionesDePunto.Add(MDP)
                End If
            Next
            MedicionesODS.Add(Ensayo)
        Next


    End Sub
#End Region
#Region "Funciones para la integridad del archivo"
    Private Shared Function VerificarCheckSum(ByVal BR As BinaryReader, ByVal FS As FileStream) As Boolean
        'Calcula el Checksum, no puede llevar el calculo del checksum ya que lo dejó el que lo grabó
        'la idea de grabarlo al final es porque puede ser valorizado recién al término del archivo
        Dim R, V As UInt64
        ' The last 8 bytes hold the stored checksum, so only the bytes before them are summed.
        Dim Pos As Long = FS.Length - 8
        V = GetCheckSum(Pos, BR, FS)
        FS.Seek(Pos, SeekOrigin.Begin)
        R = BR.ReadUInt64
        ' Leaves the stream at the start. Callers close it right after, so nothing else is
        ' read.
        FS.Seek(0, SeekOrigin.Begin)
        Return R = V
    End Function
    Private Shared Function GetCheckSum(ByVal Length As Long, ByVal BR As BinaryReader, ByVal FS As FileStream) As UInt64
        'Veo si el archivo no está corrupto. Lo calculo haciendo una suma ponderada de Word
        FS.Seek(0, SeekOrigin.Begin)
        Dim S As UInt64, T As UInt64
        Dim C As UInt16 = 0
        S = 0
        'Es fácil el check sum es que la suma de todos los datos del archivo ponderado por su ubicacion
        'es constante. El ultimo dato se toma menos... ya que es máximo de 8 bytes (uno nomás)
        'Lo trato de grabar y recuperar es cont. Odd XOR t/ultimo dato con mas de ocho bytes...
        T = &HA5B4C3D2E1F08796UL
        Dim X As UInt16, M As UInt32, O As UInt32
        ' Sums each little-endian UInt16 word times its 1-based position while at least two
        ' bytes remain. A trailing odd byte is added alone. Example: bytes 01 02 03 give
        ' 0x0201*1 + 3*2 = 519, then XOR with T.
        While FS.Position < Length - 1
            X = BR.ReadUInt16
            ' The weight wraps through 0 after 65535, so every 65536th word adds nothing. M*O
            ' is at most 65535*65535, which still fits in UInt32.
            C = CUShort((C + 1I) And &HFFFF)
            O = Convert.ToUInt32(X)
            M = Convert.ToUInt32(C)
            S += Convert.ToUInt64(M * O)
        End While
        If FS.Position < Length Then
            X = Convert.ToUInt16(BR.ReadByte)
            C = CUShort((C + 1I) And &HFFFF)
            O = Convert.ToUInt32(X)
            M = Convert.ToUInt32(C)
            S += Convert.ToUInt64(M * O)
        End If

        Return S Xor T

    End Function
    Private Shared Sub GrabarChecksum(ByVal FS As FileStream, ByVal BW As BinaryWriter)
        FS.Flush()
        ' The flush before this call puts every buffered byte into FS.Length. The checksum
        ' pass reads up to the end of the file, so the position is left at the end and the
        ' checksum is appended as the last 8 bytes.
        Dim V = GetCheckSum(FS.Length, New BinaryReader(FS), FS)
        BW.Write(V)
    End Sub
#End Region

End Class
