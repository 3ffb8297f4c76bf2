' Reads a semicolon-separated spreadsheet of invoice data and writes each row's NF-e number,
' series and access key into the matching `faturas` record, found by codigo_ons and avc_numero.
' Importar runs the whole pass on the UI thread and calls Application.DoEvents after each row so
' the progress bar and wait form can repaint. Because that lets clicks and close requests arrive
' mid-import, the importando flag is shared by the import button and the FormClosing handler. It
' blocks a second run and keeps the form open until the Finally block clears it. Problems in a row
' are reported one at a time and do not stop the import.
Imports System.IO

Public Class frmNFeImportarChavesAcessoSigetPlus

    ''' <summary>
    ''' True only from just before the row loop until its Finally block runs; read by
    ''' btImportar_Click and FormClosing.
    ''' </summary>
    Private importando As Boolean = False


    Private Sub frmNFeImportarChavesAcessoSigetPlus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ShowInTaskbar = GetConfig("sistema.forms.showInTaskbar", True, False, 0)
        Me.BringToFront()
    End Sub

    Private Sub Importar()

        ' Both checks reopen the file picker through the browse button and then stop, so the user
        ' must press import again after choosing a file.
        If txtCaminhoPlanilha.Text = "" Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "Por favor, selecione a planilha para importação!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btProcurarPasta.PerformClick()
            Return
        End If

        If Not IO.File.Exists(txtCaminhoPlanilha.Text) Then
            ShowCenteredMessageBox.ShowMsgBox(Me, "O arquivo selecionado não existe ou não é válido." & vbNewLine & vbNewLine & "Por favor, selecione um arquivo válido.", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btProcurarPasta.PerformClick()
            Return
        End If


        Dim frmWait As New frmAguarde
        frmWait.Show(Me)
        importando = True
        Try

        Dim strPlanilha As String = txtCaminhoPlanilha.Text
        Dim vLinhas() As String = IO.File.ReadAllLines(strPlanilha)
        Dim queryUpdate As String = ""
        Dim msgErro As String = ""

        ProgressBarEx1.Minimum = 0
        ' The first line is a header, so there are Length - 1 data rows; each row advances the bar
        ' once whether it is saved, fails to parse or has the wrong column count.
        ProgressBarEx1.Maximum = vLinhas.Length - 1
        ProgressBarEx1.Value = 0

        Dim avc As Integer
        Dim codigoOns As Integer
        Dim serieNfe As Integer
        Dim idNfe As Integer
        Dim chaveNfe As String
        For i = 1 To vLinhas.Length - 1 ' Ignora o primeiro cabeçalho
            Dim line As String() = Split(vLinhas(i), ";")
            ' Splitting on ';' must give exactly 59 fields (indices 0 to 58); field 58 is read as
            ' avc, 52 as the ONS code, 54 as the NF-e number and 55 as the access key.
            If line.Length = 59 Then
                ' Implicit conversion to Integer, so a row with a non-numeric value here is reported
                ' and skipped, and the loop goes on.
                Try
                    avc = line(58)
                    codigoOns = GetNumericFromString(line(52))
                    idNfe = line(54)
                    ' Non-digit characters are stripped from the key before it is stored and
                    ' before the series is cut from it.
                    chaveNfe = GetNumericFromString(line(55))
                    ' The series is characters 23 to 25 of the digit-only key, converted to
                    ' Integer; for example "001" in those positions gives serieNfe = 1.
                    serieNfe = Mid(chaveNfe, 23, 3)
                Catch ex As Exception
                    ShowCenteredMessageBox.ShowMsgBox(Me, "Há um problema com os dados da linha " & i & "!" & vbNewLine & vbNewLine & ex.Message, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ProgressBarEx1.PerformStep()
                    Continue For
                End Try

                queryUpdate = "UPDATE `faturas` SET "
                queryUpdate &= "`id_nfe` = " & idNfe & ", "
                queryUpdate &= "`serie_nfe` = " & serieNfe & ", "
                queryUpdate &= "`chave_acesso_nfe` = '" & chaveNfe & "' "
                queryUpdate &= "WHERE `codigo_ons` = " & codigoOns & " "
                queryUpdate &= "AND `avc_numero` = " & avc & " "
                ' An empty string from Executar means success; any other text is shown as the
                ' error, and the loop goes on to the next row.
                msgErro = modDatabase.Executar(queryUpdate, 0)

                If msgErro = "" Then
                    ' Save OK (do nothing at this moment)
                Else
                    ShowCenteredMessageBox.ShowMsgBox(Me, "Ocorreu um erro ao gravar os dados da NF-e na linha " & i & " da planilha!" & vbNewLine & vbNewLine & msgErro, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Else
                ShowCenteredMessageBox.ShowMsgBox(Me, "Há um problema com a contagem de colunas da linha " & i & "!" & vbNewLine & vbNewLine &
                                                  "Esperado: 59" & vbNewLine & vbNewLine &
                                                  "Encontrado: " & line.Length, nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ProgressBarEx1.PerformStep()
            ' Lets the form repaint and handle input while the loop runs, which is why importando
            ' must guard against a second import and against closing.
            Application.DoEvents()
            Me.Refresh()
        Next

        Finally
            frmWait.Close()
            importando = False
        End Try

        ' Reached once the loop ends, even if some rows were reported and skipped.
        ShowCenteredMessageBox.ShowMsgBox(Me, "Importação concluída!", nomeSistema, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub btProcurarPasta_Click(sender As Object, e As EventArgs) Handles btProcurarPasta.Click
        OpenFileDialog1.FileName = "*.csv"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtCaminhoPlanilha.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btImportar_Click(sender As Object, e As EventArgs) Handles btImportar.Click
        If importando Then Return
        Importar()
    End Sub

    Private Sub btFechar_Click_1(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub frmNFeImportarChavesAcessoSigetPlus_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling here keeps the form alive while the import loop is still running under
        ' DoEvents.
        If importando Then e.Cancel = True
    End Sub

    Private Sub frmNFeImportarChavesAcessoSigetPlus_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Me.Owner IsNot Nothing Then
            Me.Owner.BringToFront()
        End If
        ' The instance is disposed on close, so it cannot be shown again.
        Me.Dispose()
    End Sub

End Class
