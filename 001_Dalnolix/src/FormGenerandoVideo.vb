''' <summary>
''' Shows progress while an AVI video is built on a background thread, and passes each frame request
''' on to the form's owner. On Load the form hands its properties to the nested ClsCreator.
''' ClsCreator opens the file and creates the stream, then raises ON_DibujarCuadro once per frame so
''' the owner can draw into a shared Bitmap before it is written. The form re-raises that event and
''' turns the frame index into a 0–100 value in Valor, which a timer reads to resize the progress
''' bar. When the creator ends, fails or is cancelled, it raises ON_GenerarVideoFinish, and the form
''' reports any error and sets its DialogResult.
''' </summary>
Public Class FormGenerandoVideo


#Region " Propiedades "

    ''' <summary>
    ''' Raised on the generation thread, not the UI thread, once for each frame index from 0 to
    ''' CantidadCuadros - 1. Cuadro is ByRef, so a handler may draw into the bitmap or replace it,
    ''' and the replacement is what gets written.
    ''' </summary>
    Public Event ON_DibujarCuadro(ByRef Cuadro As Bitmap, ByVal IndexCuadro As Integer)
 
    ''' <summary>
    ''' All four properties must be set before the form is shown, because Load starts generation
    ''' with their current values.
    ''' </summary>
    Public Property FileName As String
    Public Property TamañoCuadro As Size
    Public Property FrameRate As Integer = 25
    Public Property CantidadCuadros As Integer
 
    Private WithEvents Creator As ClsCreator

#End Region

    ''' <summary>
    ''' Progress from 0 to 100, written by the generation thread and read by Timer1_Tick.
    ''' </summary>
    Private Valor As Integer = 0

    Private Sub FormGenerandoVideo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Creator = New ClsCreator
        ' Returns at once. The work runs on the creator's own thread, so Load does not block while
        ' frames are drawn.
        Creator.CrearVideo(FileName, TamañoCuadro, FrameRate, CantidadCuadros)
    End Sub

    Private Sub Creator_ON_CompressionStarted() Handles Creator.ON_CompressionStarted
        ' Set only when the frame loop ended with Ok, just before the handles are released.
        Valor = 100
    End Sub
 

    Private Sub Creator_ON_DibujarCuadro(ByRef Cuadro As System.Drawing.Bitmap, ByVal IndexCuadro As Integer) Handles Creator.ON_DibujarCuadro

        RaiseEvent ON_DibujarCuadro(Cuadro, IndexCuadro)

        ' VB's / divides in floating point and the result is rounded when stored in the Integer.
        ' For example, frame 12 of 50 gives 0.24 * 100 = 24. With zero frames the loop never runs,
        ' so this handler never divides by zero.
        Valor = (IndexCuadro / CantidadCuadros) * 100

    End Sub


    ''' <summary>
    ''' Runs on the generation thread. Cancelled and Ok outcomes show nothing.
    ''' </summary>
    Private Sub Creator_ON_GenerarVideoFinish(ByVal Resultado As ClsCreator.EnumResultado) Handles Creator.ON_GenerarVideoFinish
        Select Case Resultado
            Case ClsCreator.EnumResultado.ErrorApertura
                MsgBox("Error al intentar crear el archivo.", MsgBoxStyle.Exclamation, "MAINTraq ODS")
            Case ClsCreator.EnumResultado.ErrorCodec
                MsgBox("No es posible crear el video debido a que no se encuentran instalados los codecs de video necesarios.", MsgBoxStyle.Exclamation, "MAINTraq ODS")
            Case ClsCreator.EnumResultado.ErrorDesconocido
                MsgBox("Se produjo un error durante la creación del video.", MsgBoxStyle.Exclamation, "MAINTraq ODS")
            Case ClsCreator.EnumResultado.Cancelado
                'No se realiza nada
            Case ClsCreator.EnumResultado.Ok
                'No se realiza nada
        End Select
        ' Set for every outcome, so a modal form closes whether the video was made, failed or was
        ' cancelled.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Valor 0 gives a maximum of 100000. Otherwise the maximum is 10000 / Valor, so Valor 50
        ' gives 200 and Valor 100 gives 100.
        If Valor < 1 Then
            PB.Maximum = 100000
        Else
            PB.Maximum = 10000 / Valor
        End If
    End Sub

    Private Sub B_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Cancelar.Click
        ' Sets the cancel flag and may abort the generation thread; the creator then reports
        ' Cancelado and deletes the file.
        Creator.CancelarVideo()
    End Sub


    Partial Private Class ClsCreator
        Private aviFile As IntPtr = Nothing
        Private aviStream As IntPtr = Nothing
        Private StreamCompress As IntPtr = Nothing
        Private frameRate As UInteger = Nothing
        Private countFrames As Integer = Nothing
        Private stride As UInteger = Nothing
        ''' <summary>
        ''' Starts out as the video stream type from Avi.StreamtypeVIDEO.
        ''' </summary>
        Private fccType As UInteger = Avi.StreamtypeVIDEO
        Private fccHandler As UInt32
        Private strideInt As Integer
        Private strideU As UInt32
        Private heightU As UInt32
        Private widthU As UInt32
        Private fccHandlerAux As UInt32
        Private AVICOMPRESSF_KEYFRAMES As Integer = 7
        Private AVICOMPRESSF_VALID As Integer = 8
        Private AVIIF_KEYFRAME As Int32 = &H10
        ''' <summary>
        ''' False until the first frame is written, so only that frame carries AVIIF_KEYFRAME.
        ''' </summary>
        Private KeyFrameCreado As Boolean = False


        Public Enum EnumResultado
            ErrorApertura
            ErrorCodec
            ErrorDesconocido
            Cancelado
            Ok
        End Enum


        Private Function FourCC(ByVal Str As String) As UInteger
            ' Packs the first four characters into one value, with the first character in the
            ' lowest byte. For example, "ABCD" gives 68*&H1000000 + 67*&H10000 + 66*&H100 + 65 =
            ' &H44434241. Str must have at least four characters.
            Return (Asc(Str(3))) * &H1000000 + (Asc((Str(2))) * &H10000) + (Asc((Str(1))) * &H100) + (Asc(Str(0)))
        End Function

#Region " Propiedades "

        Public Event ON_GenerarVideoFinish(ByVal Resultado As EnumResultado)
        Public Event ON_DibujarCuadro(ByRef Cuadro As Bitmap, ByVal IndexCuadro As Integer)
        Public Event ON_CompressionStarted()

        ''' <summary>
        ''' The worker that runs the parameterless CrearVideo; CancelarVideo reads its state.
        ''' </summary>
        Private Hilo As System.Threading.Thread

        Private FileName As String
        Private TamañoCuadro As Size
        Private CantCuadros As Integer
        Private Cancelado As Boolean
        ''' <summary>
        ''' One bitmap is reused for all frames and is set to Nothing in Close.
        ''' </summary>
        Private Cuadro As Bitmap

#End Region


        Public Sub CrearVideo(ByVal FileName As String, ByVal TamañoCuadro As Size, ByVal frameRate As Integer, ByVal CantidadCuadros As Integer, _
                              Optional ByVal dwKeyFrameEvery As Integer = 10, Optional ByVal dwQuality As Integer = 8000)

            Me.FileName = FileName
            Me.TamañoCuadro = TamañoCuadro
            ' CUInt throws OverflowException on the calling thread if frameRate is negative,
            ' before any thread starts.
            Me.frameRate = CUInt(frameRate)
            Me.CantCuadros = CantidadCuadros
            Me.dwKeyFrameEvery = dwKeyFrameEvery
            Me.dwQuality = dwQuality

            ' AddressOf resolves to the parameterless CrearVideo overload, since that is the only
            ' one matching ThreadStart.
            Hilo = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf CrearVideo))
            Hilo.Priority = System.Threading.ThreadPriority.Lowest
            Hilo.Start()
        End Sub

        Public Sub CancelarVideo()
            Cancelado = True
            ' If the thread is not in the Running state it is not aborted. DibujarCuadros never
            ' reads Cancelado, so all frames are still written, and only when Close runs is
            ' Cancelado reported and the file deleted. When the thread is aborted, the resulting
            ' exception lands in the Catch of CrearVideo, which still calls Close.
            If Hilo.ThreadState = System.Threading.ThreadState.Running Then Hilo.Abort()
        End Sub

        Private Sub CrearVideo()
            Try
                Dim Resultado As EnumResultado

                Resultado = OpenAVI()
                ' Each step runs only if the previous one returned Ok, so the first failure
                ' becomes the final result.
                If Resultado = EnumResultado.Ok Then Resultado = Me.CreateStream
                If Resultado = EnumResultado.Ok Then Resultado = DibujarCuadros()

                ' Close runs on every path, including exceptions and abort, so the handles and the
                ' AVIFile library are always released.
                Close(Resultado)

            Catch ex As Exception
                Me.Close(EnumResultado.ErrorDesconocido)
            End Try
        End Sub

        Private Function OpenAVI() As EnumResultado
            Try
                fccHandler = FourCC("MSVC")
                ' Reset so that the first frame of this video is flagged as a keyframe.
                KeyFrameCreado = False
                Avi.AVIFileInit()
                ' Any existing file is removed first. File.Delete does not throw when the file
                ' does not exist.
                IO.File.Delete(Me.FileName)
                ' Any nonzero return, like any exception, falls through to ErrorApertura.
                Select Case Avi.AVIFileOpen(aviFile, Me.FileName, 4097, 0)
                    Case 0
                        Return EnumResultado.Ok
                    Case Else
                End Select
            Catch ex As Exception
            End Try
            Return EnumResultado.ErrorApertura
        End Function


        Private dwKeyFrameEvery As Integer
        Private dwQuality As Integer

        Private Function DibujarCuadros() As EnumResultado
            Me.Cuadro = New Bitmap(TamañoCuadro.Width, TamañoCuadro.Height)
   
            ' With CantCuadros at 0 or below, the loop is skipped and Ok is returned.
            For I As Integer = 0 To CantCuadros - 1
                ' AddFrame flips this bitmap in place. The next handler therefore receives the
                ' previous frame mirrored vertically unless it redraws every pixel or replaces the
                ' bitmap.
                RaiseEvent ON_DibujarCuadro(Cuadro, I)
                ' The first failed write stops the loop, so later frames are not requested.
                If AddFrame(Cuadro) <> True Then Return EnumResultado.ErrorDesconocido
            Next
            Return EnumResultado.Ok
        End Function


        Private Sub Close(ByVal Resultado As EnumResultado)
            ' Raised before the streams are released, so the form shows full progress while
            ' closing finishes.
            If Resultado = EnumResultado.Ok Then RaiseEvent ON_CompressionStarted()

            Cuadro = Nothing

            Try
                ' Released in order: compressed stream, source stream, then file. Each handle is
                ' zeroed so a second Close skips it, and release errors are swallowed.
                If Me.StreamCompress <> IntPtr.Zero Then
                    Avi.AVIStreamRelease(Me.StreamCompress)
                    Me.StreamCompress = IntPtr.Zero
                End If
                If Me.aviStream <> IntPtr.Zero Then
                    Avi.AVIStreamRelease(Me.aviStream)
                    Me.aviStream = IntPtr.Zero
                End If
                If Me.aviFile <> IntPtr.Zero Then
                    Avi.AVIFileRelease(Me.aviFile)
                    Me.aviFile = IntPtr.Zero
                End If

            Catch ex As Exception
            End Try

            Try
                ' Pairs with AVIFileInit in OpenAVI.
                Avi.AVIFileExit()
            Catch ex As Exception
            End Try
            ' The cancel flag overrides Resultado, so an abort caught as ErrorDesconocido is still
            ' reported as Cancelado.
            If Cancelado = True Then
                RaiseEvent ON_GenerarVideoFinish(EnumResultado.Cancelado)

                Try
                    ' The partly written file is removed after a cancel; a failed delete is
                    ' ignored.
                    IO.File.Delete(FileName)
                Catch ex As Exception
                End Try

            Else
                RaiseEvent ON_GenerarVideoFinish(Resultado)
            End If
        End Sub

        Private Function AddFrame(ByVal bmp As Bitmap) As Boolean
            Dim bmData As System.Drawing.Imaging.BitmapData
            Dim bmpRect As New Rectangle(0, 0, bmp.Width, bmp.Height)
            Dim lRes As Integer
            ' Flips the rows in place, so the buffer holds the bottom row first. The flip is taken as a
            ' transpose and a quarter turn back, since Mono's libgdiplus leaves Rotate180FlipX undone.
            bmp.RotateFlip(System.Drawing.RotateFlipType.Rotate90FlipX)
            bmp.RotateFlip(System.Drawing.RotateFlipType.Rotate270FlipNone)
            ' Locking as 24bpp RGB makes the buffer match a stride × height byte count.
            bmData = bmp.LockBits(bmpRect, System.Drawing.Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format24bppRgb)

            If KeyFrameCreado Then
                ' countFrames is the sample position of this frame; one sample is written, and its
                ' size is stride times the frame height.
                lRes = Avi.AVIStreamWrite(StreamCompress, countFrames, 1, bmData.Scan0, stride * TamañoCuadro.Height, 0, 0, 0)
            Else
                lRes = Avi.AVIStreamWrite(StreamCompress, countFrames, 1, bmData.Scan0, stride * TamañoCuadro.Height, AVIIF_KEYFRAME, 0, 0)
                KeyFrameCreado = True
            End If


            bmp.UnlockBits(bmData)

            ' The atomic increment of countFrames is what matters here: it moves the next write to
            ' the following position.
            Math.Max(System.Threading.Interlocked.Increment(countFrames), countFrames - 1)
            ' True only when AVIStreamWrite returned 0.
            Return lRes = 0
        End Function


        Private Class Avi
            Public Const StreamtypeVIDEO As Integer = &H73646976
            Public Const OF_SHARE_DENY_WRITE As Integer = &H20
            Public Const BMP_MAGIC_COOKIE As Integer = &H4D42 'equivalent to "BM" letters

            <Runtime.InteropServices.DllImport("avifil32.dll")> _
            Public Shared Sub AVIFileInit()
            End Sub

            'open avi file for reading/writing...
            <Runtime.InteropServices.DllImport("avifil32.dll")> _
            Public Shared Function AVIFileOpen(ByRef ppfile As IntPtr, ByVal szFile As String, ByVal uMode As Integer, ByVal pclsidHandler As Integer) As Integer
            End Function

            'create new uncompressed video stream in existing file...
            <Runtime.InteropServices.DllImport("avifil32.dll")> _
            Public Shared Function AVIFileCreateStream(ByVal pfile As IntPtr, ByRef ppavi As IntPtr, ByRef ptr_streaminfo As AVISTREAMINFOstruc) As Integer
            End Function

            'set format of a stream - here it will be a bitmap...
            <Runtime.InteropServices.DllImport("avifil32.dll")> _
            Public Shared Function AVIStreamSetFormat(ByVal aviStream As IntPtr, ByVal lPos As Integer, ByRef lpFormat As BITMAPINFOHEADERstruc, ByVal cbFormat As Integer) As Integer
            End Function

            'write the stream to the file...
            <Runtime.InteropServices.DllImport("avifil32.dll")> _
            Public Shared Function AVIStreamWrite(ByVal aviStream As IntPtr, ByVal lStart As Integer, ByVal lSamples As Integer, ByVal lpBuffer As IntPtr, ByVal cbBuffer As Integer, ByVal dwFlags As Integer, ByVal dummy1 As Integer, ByVal dummy2 As Integer) As Integer
            End Function

            'release the stream...
            <Runtime.InteropServices.DllImport("avifil32.dll")> _
            Public Shared Function AVIStreamRelease(ByVal aviStream As IntPtr) As Integer
            End Function

            'release the file...
            <Runtime.InteropServices.DllImport("avifil32.dll")> _
            Public Shared Function AVIFileRelease(ByVal pfile As IntPtr) As Integer
            End Function

            'releases the AVIFile library...
            <Runtime.InteropServices.DllImport("avifil32.dll")> _
            Public Shared Sub AVIFileExit()
            End Sub

            'creates a compressed stream based on the aviStream parameter...
            <Runtime.InteropServices.DllImport("avifil32.dll")> _
            Public Shared Function AVIMakeCompressedStream(ByRef ppsCompressed As IntPtr, ByVal aviStream As IntPtr, ByRef ao As AVICOMPRESSOPTIONS, ByVal dummy As Integer) As Integer
            End Function

            ''' <summary>
            ''' Pack 8 keeps the IntPtr fields aligned as the native compression options expect.
            ''' </summary>
            <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, Pack:=8)> _
            Public Structure AVICOMPRESSOPTIONS
                Public fccType As UInteger 'stream type, for consistancy (vids or auds)
                Public fccHandler As UInteger 'compressor
                Public dwKeyFrameEvery As UInteger 'keyframe rate
                ''' <summary>
                ''' Quality scale runs from 0 to 10000; CrearVideo defaults dwQuality to 8000.
                ''' </summary>
                Public dwQuality As UInteger 'compress quality 0-10,000
                Public dwBytesPerSecond As UInteger 'bytes per second
                Public dwFlags As UInteger
                Public lpFormat As IntPtr
                Public cbFormat As UInteger
                Public lpParms As IntPtr 'compressor options
                Public cbParms As UInteger
                Public dwInterleaveEvery As UInteger 'for non-video streams only
            End Structure

            <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
            Public Structure AVISTREAMINFOstruc
                Public fccType As UInteger
                Public fccHandler As UInteger
                Public dwFlags As UInteger
                Public dwCaps As UInteger
                Public wPriority As UInt16
                Public wLanguage As UInt16
                Public dwScale As UInteger
                Public dwRate As UInteger
                Public dwStart As UInteger
                Public dwLength As UInteger
                Public dwInitialFrames As UInteger
                Public dwSuggestedBufferSize As UInteger
                Public dwQuality As UInteger
                Public dwSampleSize As UInteger
                Public rcFrame As RECTstruc
                Public dwEditCount As UInteger
                Public dwFormatChangeCount As UInteger
                ''' <summary>
                ''' Marshalled inline as exactly 64 UTF-16 characters, so the array must hold 64
                ''' elements when passed.
                ''' </summary>
                <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=64)> Public szName() As UInt16 'unicode null terminated string
            End Structure

            <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
            Public Structure RECTstruc
                Public left As UInteger
                Public top As UInteger
                Public right As UInteger
                Public bottom As UInteger
            End Structure

            <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, Pack:=1)> _
            Public Structure BITMAPINFOHEADERstruc
                Public biSize As UInteger
                Public biWidth As Integer
                ''' <summary>
                ''' In the BITMAPINFOHEADER standard, a positive height describes rows stored
                ''' bottom-up, the order AddFrame produces.
                ''' </summary>
                Public biHeight As Integer
                Public biPlanes As Short
                Public biBitCount As Short
                Public biCompression As UInteger
                Public biSizeImage As UInteger
                Public biXPelsPerMeter As Integer
                Public biYPelsPerMeter As Integer
                Public biClrUsed As UInteger
                Public biClrImportant As UInteger
            End Structure

        End Class
    End Class
End Class
