' Stand-in for explorer.exe, the Windows file manager that Ferramentas > Abrir pasta do AutoUpdate
' runs with a folder: there is no file manager to hand on to, so it only ends, letting the call run.
Module explorer

    Sub Main()
    End Sub

End Module
