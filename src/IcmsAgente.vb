''' <summary>
''' Plain data holder of five public, mutable fields, with no validation or behavior.
''' </summary>
Public Class IcmsAgente
    Public codigoOns As Integer
    Public nfeIcmsOrig As Integer
    Public nfeIcmsCst As String
    Public nfeIcmsModBc As Integer
    Public nfeIcmsPIcms As Double
End Class
