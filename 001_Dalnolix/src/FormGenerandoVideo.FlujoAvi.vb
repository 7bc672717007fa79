Partial Public Class FormGenerandoVideo

    Partial Private Class ClsCreator

        ''' <summary>
        ''' Creates the video stream in the open file, the compressed stream over it and the 24-bit
        ''' frame format. A refused codec is ErrorCodec and any other failure ErrorDesconocido.
        ''' </summary>
        Private Function CreateStream() As EnumResultado
            ' The three interop steps run in order, each needing the handle made by the one
            ' before, and the first nonzero result stops the rest.
            Try
                ' Rows of 24-bit pixels rounded up to 4 bytes, the stride AddFrame writes with.
                stride = CUInt((TamañoCuadro.Width * 3 + 3) And Not 3)
                widthU = CUInt(TamañoCuadro.Width)
                heightU = CUInt(TamañoCuadro.Height)

                Dim Info As New Avi.AVISTREAMINFOstruc
                Info.fccType = fccType
                Info.fccHandler = fccHandler
                Info.dwScale = 1
                ' With dwScale 1, the rate over the scale is frameRate frames per second.
                Info.dwRate = frameRate
                ' One uncompressed frame. A 641 by 480 frame has stride 1924: 641 * 3 = 1923, plus
                ' 3 is 1926, and clearing the low two bits gives 1924. It needs 1924 * 480 =
                ' 923520 bytes.
                Info.dwSuggestedBufferSize = stride * heightU
                Info.rcFrame.right = widthU
                Info.rcFrame.bottom = heightU
                Info.szName = New UInt16(63) {}
                If Avi.AVIFileCreateStream(aviFile, aviStream, Info) <> 0 Then Return EnumResultado.ErrorDesconocido

                Dim Opciones As New Avi.AVICOMPRESSOPTIONS
                Opciones.fccType = fccType
                Opciones.fccHandler = fccHandler
                Opciones.dwKeyFrameEvery = CUInt(dwKeyFrameEvery)
                Opciones.dwQuality = CUInt(dwQuality)
                Opciones.dwFlags = CUInt(AVICOMPRESSF_KEYFRAMES Or AVICOMPRESSF_VALID)
                ' Only this step is reported as ErrorCodec. Here the compressor named by
                ' fccHandler is opened with the quality and key-frame interval.
                If Avi.AVIMakeCompressedStream(StreamCompress, aviStream, Opciones, 0) <> 0 Then Return EnumResultado.ErrorCodec

                ' The format describes the 24-bit frames handed to the compressed stream, not its
                ' output. A positive biHeight means the rows run bottom-up.
                Dim Formato As New Avi.BITMAPINFOHEADERstruc
                Formato.biSize = CUInt(Runtime.InteropServices.Marshal.SizeOf(Formato))
                Formato.biWidth = TamañoCuadro.Width
                Formato.biHeight = TamañoCuadro.Height
                Formato.biPlanes = 1
                Formato.biBitCount = 24
                Formato.biSizeImage = stride * heightU
                If Avi.AVIStreamSetFormat(StreamCompress, 0, Formato, CInt(Formato.biSize)) <> 0 Then Return EnumResultado.ErrorDesconocido

                Return EnumResultado.Ok
            Catch ex As Exception
                ' A negative width or height, for one, makes CUInt throw and lands here.
                Return EnumResultado.ErrorDesconocido
            End Try
        End Function

    End Class

End Class
