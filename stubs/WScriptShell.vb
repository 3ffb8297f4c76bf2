' Stand-in for the COM class WScript.Shell (Windows Script Host), found by CreateObject("WScript.Shell")
' through its ProgId: only RegRead, reading the registry that Microsoft.Win32.Registry gives (Mono's own).
<System.Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WScriptShell

    ''' <summary>
    ''' Lê o valor "HIVE\chave\valor" (com "\" no fim, o valor padrão da chave); como o original,
    ''' gera erro quando a chave ou o valor não existe.
    ''' </summary>
    Public Function RegRead(ByVal strName As String) As Object
        Dim intPos As Integer = strName.LastIndexOf("\"c)
        Dim objValor As Object = If(intPos < 0, Nothing, Microsoft.Win32.Registry.GetValue(strName.Substring(0, intPos), strName.Substring(intPos + 1), Nothing))
        If objValor Is Nothing Then Throw New System.Runtime.InteropServices.COMException("Não é possível abrir a chave do Registro """ & strName & """ para leitura.", &H80070002)
        Return objValor
    End Function

End Class
