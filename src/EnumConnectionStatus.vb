''' <summary>
''' O estado da conexão com o banco de dados, como getEstadoConexao o devolve.
''' </summary>
Public Enum EnumConnectionStatus
    desconectado = 0
    conectado = 1
End Enum
