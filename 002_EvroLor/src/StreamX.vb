Public Module StreamX
    ''' <summary>Writes the whole stream or part of it from the actual position into another stream. 
    ''' Use the seek-method from the stream-object to pre-position to stream.</summary>
    ''' <param name="readStream">Read-Stream. The stream whose content should be read.</param>
    ''' <param name="writeStream">Write-Stream. The stream to be written into</param>
    ''' <param name="count">Optional. Number of bytes that are to be read. Default is the rest of the stream.</param>
    ''' <param name="bufSize">Optional. The size of the readbuffer.</param>
    Public Sub WriteTo(ByVal readStream As System.IO.Stream, ByVal writeStream As System.IO.Stream, Optional ByVal count As Long = -1, _
                       Optional ByVal bufSize As Integer = &H7FFF)
        Dim buf(bufSize - 1) As Byte
        Dim read As Integer
        ' A negative count on a seekable stream becomes the remaining length. For example, with
        ' length 100 and position 30, count becomes 70.
        If count < 0 AndAlso readStream.CanSeek Then count = readStream.Length - readStream.Position
        If count >= 0 Then
            ' Wenn die zu lesende Byteanzahl bekannt ist
            Do While Not count = 0
                ' The last chunk shrinks so that no bytes beyond count are read. For example,
                ' count 40000 with the default 32767 buffer reads 32767 and then 7233.
                If count < bufSize Then bufSize = CInt(count)
                read = readStream.Read(buf, 0, bufSize)
                ' With a known count, the read stream ending early is an error and is not a short
                ' copy.
                If read = 0 Then Throw New ArgumentException("Die angegebene Anzahl Bytes konnte nicht aus dem Lese-Stream gelesen werden", "readStream + count")
                count -= read
                writeStream.Write(buf, 0, read)
            Loop

        Else
            ' Wenn die restliche Länge unbekannt ist
            Do
                read = readStream.Read(buf, 0, bufSize)
                If read = 0 Then
                    Exit Sub
                Else
                    writeStream.Write(buf, 0, read)
                End If
            Loop

        End If
    End Sub
End Module
