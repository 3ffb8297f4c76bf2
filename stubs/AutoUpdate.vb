' Stand-in for the maker's AutoUpdate library (and the AutoUpdateBatch namespace, which the program
' only imports). The check runs on its own thread and compares the running program's version with
' the one written in version.dat in the folder strCaminhoAtualizacao (filled by the program: the
' FatT folder under its setting AutoUpdate.RemotePath); the answer goes to strAtualizacaoDisponivel:
' "S" newer, "N" equal or older, "E" error (text in strMensagemErro). Files only, never a network
' call.
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

Namespace AutoUpdate

    Public Module modPrincipal
        Public strAssemblyName As String = ""
        Public strNomeSistema As String = ""
        Public intIdEmpresa As Integer
        Public intIdUsuario As Integer

        Public Enum TipoUpdate
            Normal
        End Enum
    End Module

    Public Module modUpdate
        Public strAtualizacaoDisponivel As String = ""
        Public bolVerificacaoInicial As Boolean
        Public strMensagemErro As String = ""
        Public threadAutoUpdate As Thread
        ' Folder that holds version.dat and the files of the new version.
        Public strCaminhoAtualizacao As String = ""

        Public Sub IniciaVerificacao(strExibirMensagem As String, Optional tipo As TipoUpdate = TipoUpdate.Normal)
            threadAutoUpdate = New Thread(AddressOf VerificaAtualizacao)
            threadAutoUpdate.IsBackground = True
            threadAutoUpdate.Start()
        End Sub

        Private Sub VerificaAtualizacao()
            Try
                Dim strArquivo As String = Path.Combine(strCaminhoAtualizacao, "version.dat")
                If Trim(strCaminhoAtualizacao) = "" Then
                    strMensagemErro = "O caminho do AutoUpdate não está configurado!"
                ElseIf Not File.Exists(strArquivo) Then
                    strMensagemErro = "O arquivo `" & strArquivo & "` não existe ou não está disponível no momento!"
                Else
                    strMensagemErro = ""
                    strAtualizacaoDisponivel = If(New Version(File.ReadAllText(strArquivo).Trim()) > VersaoPrograma(), "S", "N")
                    Return
                End If
            Catch ex As Exception
                strMensagemErro = ex.Message
            End Try
            strAtualizacaoDisponivel = "E"
        End Sub

        Friend Function VersaoPrograma() As Version
            Return Assembly.GetEntryAssembly().GetName().Version
        End Function

        ' Writes, in the program folder, the files named in strArquivos (separated by ";"):
        ' version.dat gets the program's version, any other name the list of the folder's files
        ' (name;size;date per line).
        Public Sub MontaUpdateDat(strArquivos As String, strOpcoes As String)
            Dim strPasta As String = AppDomain.CurrentDomain.BaseDirectory
            Dim strNomes As String() = strArquivos.Split(";"c)
            Dim strLista As New List(Of String)

            For Each strArquivo As String In Directory.GetFiles(strPasta)
                Dim fi As New FileInfo(strArquivo)
                If Array.IndexOf(strNomes, fi.Name) < 0 Then
                    strLista.Add(fi.Name & ";" & fi.Length & ";" & fi.LastWriteTime.ToString("yyyy-MM-dd HH:mm:ss"))
                End If
            Next

            For Each strNome As String In strNomes
                If LCase(strNome) = "version.dat" Then
                    File.WriteAllText(Path.Combine(strPasta, strNome), VersaoPrograma().ToString())
                Else
                    File.WriteAllLines(Path.Combine(strPasta, strNome), strLista)
                End If
            Next
        End Sub
    End Module

    Public Class frmAtualizacaoAutomatica
        Inherits Form

        Private ReadOnly lblStatus As New Label With {.Dock = DockStyle.Fill, .TextAlign = Drawing.ContentAlignment.MiddleCenter}

        Public Sub New()
            Text = "Atualização Automática"
            Size = New Drawing.Size(400, 120)
            StartPosition = FormStartPosition.CenterParent
            Controls.Add(lblStatus)
        End Sub

        ' Copies the files of strCaminhoAtualizacao that are missing or older in the program folder,
        ' then closes.
        Public Sub ExecutarAtualizacao()
            Dim strDestino As String = AppDomain.CurrentDomain.BaseDirectory
            Try
                For Each strOrigem As String In Directory.GetFiles(modUpdate.strCaminhoAtualizacao)
                    Dim strArquivo As String = Path.Combine(strDestino, Path.GetFileName(strOrigem))
                    If Not File.Exists(strArquivo) OrElse File.GetLastWriteTimeUtc(strOrigem) > File.GetLastWriteTimeUtc(strArquivo) Then
                        lblStatus.Text = "Atualizando " & Path.GetFileName(strOrigem) & "..."
                        Application.DoEvents()
                        ' Removed first, so a running file is replaced rather than overwritten in place.
                        If File.Exists(strArquivo) Then File.Delete(strArquivo)
                        File.Copy(strOrigem, strArquivo)
                    End If
                Next
            Catch ex As Exception
                MsgBox("Ocorreu um erro ao executar a atualização!" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Atualização Automática")
            End Try
            Close()
        End Sub
    End Class

End Namespace

Namespace AutoUpdateBatch
    Friend NotInheritable Class AutoUpdateBatch
    End Class
End Namespace
