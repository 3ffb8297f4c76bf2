' Stand-in for mysqldump.exe, the Windows MySQL dump program that the backups run from the program
' folder: it becomes the machine's /usr/bin/mysqldump with the same arguments (exec, so the output,
' the exit code and the wait of the caller stay those of the real program). The Windows path given
' in --result-file gets "/" for "\", as Windows would read it.
Imports System.Runtime.InteropServices

Module mysqldump

    <DllImport("libc", SetLastError:=True)>
    Private Function execv(strPrograma As String, strArgumentos As String()) As Integer
    End Function

    Function Main(strArgs As String()) As Integer
        Dim strArgumentos As New List(Of String) From {"mysqldump"}
        For Each strArg As String In strArgs
            strArgumentos.Add(If(strArg.StartsWith("--result-file="), strArg.Replace("\", "/"), strArg))
        Next
        strArgumentos.Add(Nothing)
        execv("/usr/bin/mysqldump", strArgumentos.ToArray())
        Console.Error.WriteLine("mysqldump: /usr/bin/mysqldump não pôde ser executado (erro " & Marshal.GetLastWin32Error() & ").")
        Return 2
    End Function

End Module
