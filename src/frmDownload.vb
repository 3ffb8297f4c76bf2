''' <summary>
''' Centers the form relative to its owner through CenterFormByOwner when it loads.
''' </summary>
Public Class frmDownload

    Private Sub frmDownload_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CenterFormByOwner(Me, Owner)

    End Sub
End Class
