Module modAutoUpdateLan

    Public Sub CheckUpdate()
    End Sub

End Module
