Imports System.IO

''' <summary>
''' Atualização pela rede local: a pasta do AutoUpdate (a que Ferramentas > Abrir pasta do
''' AutoUpdate abre) guarda a versão nova do sistema e o seu version.dat.
''' </summary>
Module modAutoUpdateLan

    ''' <summary>A pasta do sistema dentro de AutoUpdate.RemotePath; "" sem o caminho configurado.</summary>
    Public Function GetPastaAtualizacao() As String
        Dim strCaminho As String = GetConfig("AutoUpdate.RemotePath", Nothing, False, 0)

        If Trim(strCaminho) = "" Then Return ""
        Return strCaminho & "\FatT"
    End Function

    ''' <summary>
    ''' Verificação ao iniciar: se o version.dat da pasta traz uma versão maior que a do sistema,
    ''' oferece a atualização. Sem pasta, sem arquivo ou sem versão nova, não diz nada.
    ''' </summary>
    Public Sub CheckUpdate()
        Dim strPasta As String = GetPastaAtualizacao()
        Dim versaoRede As Version = Nothing

        If strPasta = "" OrElse Not File.Exists(strPasta & "\version.dat") Then Exit Sub
        If Not Version.TryParse(Trim(File.ReadAllText(strPasta & "\version.dat")), versaoRede) Then Exit Sub
        If versaoRede <= Reflection.Assembly.GetExecutingAssembly().GetName().Version Then Exit Sub

        If MsgBox("Existe uma nova versão do sistema na rede (" & versaoRede.ToString & ")!" & vbNewLine & vbNewLine & "Deseja atualizar agora?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atualização Automática") = MsgBoxResult.Yes Then
            AutoUpdate.modUpdate.strCaminhoAtualizacao = strPasta
            Dim objFormAtualizacaoAutomatica As New AutoUpdate.frmAtualizacaoAutomatica
            objFormAtualizacaoAutomatica.Show()
            objFormAtualizacaoAutomatica.ExecutarAtualizacao()
        End If
    End Sub

End Module
