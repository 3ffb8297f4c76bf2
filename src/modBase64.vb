''' <summary>
''' Returns a file's whole contents as a Base64 string, reading local paths through a FileStream and
''' falling back to downloading the bytes with WebClient when the path is rejected as a URI format;
''' any other failure returns Nothing.
''' </summary>
Module modBase64

    Function EncodeFile(ByVal srcFile As String) As String
        Try
            Dim infile As New IO.FileStream(srcFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            Dim buff() As Byte
            ' An upper bound of Length - 1 gives exactly Length bytes, so an empty file yields an
            ' empty array and an empty string.
            ReDim buff(CInt(infile.Length) - 1)
            infile.Read(buff, 0, infile.Length)
            infile.Close()
            Return Convert.ToBase64String(buff)
        Catch ex As Exception
            ' The fallback is chosen only by matching the Portuguese or English message text.
            Select Case LCase(ex.Message)
                Case LCase("Não há suporte para formatos de URI."), LCase("URI formats are not supported.")
                    Dim wc As New System.Net.WebClient
                    Dim buff() As Byte = wc.DownloadData(srcFile)
                    Return Convert.ToBase64String(buff)
                Case Else
                    Return Nothing
            End Select
        End Try
    End Function

End Module
