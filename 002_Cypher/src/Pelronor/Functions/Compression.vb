Imports System
Imports System.IO
Imports System.IO.Compression

Namespace Pelronor.Functions
Public Class Compression

    Public Shared Sub GZip_CompressFile(ByVal sourceFile As String, ByVal destinationFile As String)
        ' make sure the source file is there
        If File.Exists(sourceFile) Then
            ' create the file streams to handle the input and output files
            Dim infile As FileStream = Nothing
            Dim outfile As FileStream = Nothing
            ' Create the GZipStream object that will do the compression
            Dim compStream As GZipStream = Nothing

            ' Compress the source file to the destination file

            Dim inbuffer As Byte() = Nothing
            Try
                infile = New FileStream(sourceFile, FileMode.Open, FileAccess.Read, FileShare.Read)
                inbuffer = New Byte(CInt(infile.Length) - 1) {}
                Dim bytesRead As Integer = infile.Read(inbuffer, 0, inbuffer.Length)

                outfile = New FileStream(destinationFile, FileMode.Create, FileAccess.Write)
                compStream = New GZipStream(outfile, CompressionMode.Compress, True)

                ' compress the whole file
                compStream.Write(inbuffer, 0, inbuffer.Length)
            Catch exApp As ApplicationException
            Finally
                If infile IsNot Nothing Then
                    infile.Close()
                End If
                If compStream IsNot Nothing Then
                    compStream.Close()
                End If
                If outfile IsNot Nothing Then
                    outfile.Close()
                End If
            End Try
        End If
    End Sub

    Public Shared Sub GZip_DecompressFile(ByVal sourceFile As String, ByVal destinationFile As String)

        If File.Exists(sourceFile) Then
            ' Create the file stream for reading the compressed file
            Dim inFile As FileStream = Nothing
            Dim outFile As FileStream = Nothing
            Dim compStream As GZipStream = Nothing
            Dim size As Byte() = Nothing

            Try
                inFile = New FileStream(sourceFile, FileMode.Open)

                ' Create a GZipStream object that will decompress the file
                compStream = New GZipStream(inFile, CompressionMode.Decompress, True)

                ' The value of the compressed file's footer is the size of the file after decompression
                ' So we will normally copy from the compressed stream to the decompressed stream in chunks
                ' but this time we will get the first 4 bytes from the end of the file which represents the
                ' file size (filestream is little endian)
                size = New Byte(4) {}
                inFile.Position = CInt(inFile.Length) - 4
                inFile.Read(size, 0, 4)
                inFile.Position = 0

                ' convert the 4 bytes that represent the file size to an int
                Dim bufferSize As Integer = System.BitConverter.ToInt32(size, 0)
                Dim buffer As Byte() = New Byte(bufferSize + 100) {}
                Dim offset As Integer = 0
                Dim totalCount As Integer = 0
                While True
                    Dim bytesRead As Integer = compStream.Read(buffer, offset, 100)
                    If bytesRead = 0 Then
                        Exit While
                    End If
                    offset += bytesRead
                    totalCount += bytesRead
                End While

                outFile = New FileStream(destinationFile, FileMode.Create)
                outFile.Write(buffer, 0, totalCount)
                outFile.Flush()
            Catch ex As Exception
                ' just get out
            Finally
                If inFile IsNot Nothing Then
                    inFile.Close()
                End If
                If compStream IsNot Nothing Then
                    compStream.Close()
                End If
                If outFile IsNot Nothing Then
                    outFile.Close()
                End If
            End Try
        End If
    End Sub

End Class
End Namespace
