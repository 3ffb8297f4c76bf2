' Declares the designer-managed part of the main form, a Windows Forms form that holds a public
' command-line string and the container the designer uses for its components.
Imports FatTransmissão.NET.Util.File
Imports FatTransmissão.NET.Util.Encrypt
Imports FatTransmissão.NET.Util
Imports FatTransmissão.NET.Util.Sadt
Imports System.Resources
Imports FatTransmissão.NET.Util.Session
Imports FatTransmissão.NET.Util.Constantes
Imports FatTransmissão.NET.Util.Database
Imports FatTransmissão.NET.Util.Conversao
Imports FatTransmissão.NET.Regra
Imports FatTransmissão.NET.Negocio


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public, so code outside the form can set or read it; it stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Public CommandLine As String

    'Windows Form Designer generated code

    Private components As System.ComponentModel.IContainer

End Class
