''' <summary>
''' Renders a numeric string as a Code 128 set C barcode bitmap. The Codigo setter strips spaces and
''' rejects non-numeric text. GetBitmap asks GetRepresentacao for a string of width digits (start
''' symbol, digit pairs, check symbol, stop symbol), then paints alternating black and white
''' rectangles from it. GetSimbolo maps each symbol value to its six width digits, and
''' GetDigitoVerificador computes the check value. The bar width, bar height and margins set at
''' construction scale every element.
''' </summary>
Public Class BarcodeCode128C
    Private strCodigo As String
    ''' <summary>
    ''' Width in pixels of one module; every width digit is multiplied by this value.
    ''' </summary>
    Private intLargura As Integer = 2
    Private intAltura As Integer = 80
    Private intMargemSuperior As Integer = 5
    Private intMargemInferior As Integer = 5
    Private intMargemEsquerda As Integer = 5
    Private intMargemDireita As Integer = 5

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Takes pixel sizes for the module width, bar height and the four margins; the parameterless
    ''' constructor keeps the defaults above.
    ''' </summary>
    Public Sub New(ByVal LarguraBarras As Integer, ByVal AlturaBarras As Integer, ByVal MargemSuperior As Integer, ByVal MargemInferior As Integer, ByVal MargemEsquerda As Integer, ByVal MargemDireita As Integer)
        intLargura = LarguraBarras
        intAltura = AlturaBarras
        intMargemSuperior = MargemSuperior
        intMargemInferior = MargemInferior
        intMargemEsquerda = MargemEsquerda
        intMargemDireita = MargemDireita
    End Sub

    Public Property Codigo() As String
        Get
            Return strCodigo
        End Get
        Set(ByVal Valor As String)
            ' Spaces are removed before validation, so "12 34" is stored as "1234".
            Valor = Replace(Valor, " ", "")
            If Not IsNumeric(Valor) Then Throw New Exception("O código precisa ser numérico!")
            strCodigo = Valor
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing instead of throwing when anything goes wrong, including a blank or unset
    ''' code.
    ''' </summary>
    Public Function GetBitmap() As Bitmap
        ' Any runtime error, including the exceptions thrown below, jumps to L0, so callers must
        ' check for Nothing.
        On Error GoTo L0
        Dim vRepresentacao As String
        Dim BMP As Bitmap
        Dim vBrush As Graphics
        Dim vCor As Color
        Dim vLargura, vAltura As Integer
        Dim i As Integer
        vRepresentacao = GetRepresentacao(strCodigo)
        If strCodigo = "" Then Throw New Exception("O código não pode estar em branco!")

        ' Width is the two margins plus the sum of all width digits times the module width. With
        ' the defaults and code "1234", five symbols of 11, 11, 11, 11 and 13 modules give 57 × 2
        ' + 10 = 124 pixels; the height is 5 + 80 + 5 = 90.
        vLargura = intMargemEsquerda + intMargemDireita
        vAltura = intMargemSuperior + intAltura + intMargemInferior

        For i = 1 To vRepresentacao.Length
            vLargura += (CDbl(Mid(vRepresentacao, i, 1))) * intLargura
        Next

        BMP = New Bitmap(vLargura, vAltura)
        vBrush = Graphics.FromImage(BMP)
        vCor = Color.Black

        Dim posx As Integer = intMargemEsquerda
        Dim espessura As Integer = 0

        ' Fills the whole bitmap white first, so margins and spaces need no separate drawing.
        Using vFundo As New SolidBrush(Color.White)
            vBrush.FillRectangle(vFundo, 0, 0, BMP.Width, BMP.Height)
        End Using

        ' Each width digit becomes one rectangle at posx. The colour alternates from black, so odd
        ' positions are bars and even positions are spaces. Six-digit symbols keep this phase from
        ' one symbol to the next.
        For i = 1 To vRepresentacao.Length
            espessura = intLargura * CDbl(Mid(vRepresentacao, i, 1))
            Using vBarra As New SolidBrush(vCor)
                vBrush.FillRectangle(vBarra, New Rectangle(posx, intMargemSuperior, espessura, intAltura))
            End Using

            If vCor = Color.Black Then
                vCor = Color.White
            Else
                vCor = Color.Black
            End If
            ' Advancing by the same width used in the sizing loop keeps the last bar within the
            ' computed bitmap width.
            posx += espessura
        Next

        vBrush.Dispose()
        Return BMP
L0:
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds the full width string: START, then one symbol per digit pair, then the check symbol
    ''' and STOP.
    ''' </summary>
    Private Function GetRepresentacao(ByVal pDados As String) As String
        Dim vResult As String = ""

        vResult = GetSimbolo("START")
        'Loops the data, calculating bar widths based on Code128 rules and add to the Code128 value
        Dim vLength As Integer
        Dim w As Integer
        vLength = Len(pDados)
        ' Steps through the digits two at a time. With an odd count, the final single digit is
        ' reached when w equals the length.
        For w = 1 To vLength Step 2
            If w = vLength Then
                ' A lone last digit is written as symbol 100 followed by value 16 plus the digit.
                ' For "12345" the symbols are 12, 34, 100, 21.
                vResult &= GetSimbolo("100") & GetSimbolo(Format(16 + CInt(Mid(pDados, w, 1)), "00"))
            Else
                vResult &= GetSimbolo(Mid(pDados, w, 2))
            End If
        Next w
        ' The check value comes back as a two-digit string such as "54", so it can be looked up
        ' like any data pair.
        vResult &= GetSimbolo(GetDigitoVerificador(strCodigo))
        vResult &= GetSimbolo("STOP")
        'Return results
        Return vResult
    End Function

    ''' <summary>
    ''' Looks up the width pattern for a symbol value given as text. Keys must match exactly, so "5"
    ''' finds nothing while "05" does. An unknown key returns an empty string, which adds no bars.
    ''' </summary>
    Private Function GetSimbolo(ByVal pValorCodeC As String) As String
        Select Case pValorCodeC
            Case "00" : Return "212222" ' space (SP)
            Case "01" : Return "222122" ' !
            Case "02" : Return "222221" ' "
            Case "03" : Return "121223" ' #
            Case "04" : Return "121322" ' $
            Case "05" : Return "131222" ' %
            Case "06" : Return "122213" ' &
            Case "07" : Return "122312" ' '
            Case "08" : Return "132212" ' (
            Case "09" : Return "221213" ' )
            Case "10" : Return "221312" ' *
            Case "11" : Return "231212" ' +
            Case "12" : Return "112232" ' ,
            Case "13" : Return "122132" ' -
            Case "14" : Return "122231" ' .
            Case "15" : Return "113222" ' /
            Case "16" : Return "123122" ' 0
            Case "17" : Return "123221" ' 1
            Case "18" : Return "223211" ' 2
            Case "19" : Return "221132" ' 3
            Case "20" : Return "221231" ' 4
            Case "21" : Return "213212" ' 5
            Case "22" : Return "223112" ' 6
            Case "23" : Return "312131" ' 7
            Case "24" : Return "311222" ' 8
            Case "25" : Return "321122" ' 9
            Case "26" : Return "321221" ' :
            Case "27" : Return "312212" ' ;
            Case "28" : Return "322112" ' <
            Case "29" : Return "322211" ' =
            Case "30" : Return "212123" ' >
            Case "31" : Return "212321" ' ?
            Case "32" : Return "232121" ' @
            Case "33" : Return "111323" ' A
            Case "34" : Return "131123" ' B
            Case "35" : Return "131321" ' C
            Case "36" : Return "112313" ' D
            Case "37" : Return "132113" ' E
            Case "38" : Return "132311" ' F
            Case "39" : Return "211313" ' G
            Case "40" : Return "231113" ' H
            Case "41" : Return "231311" ' I
            Case "42" : Return "112133" ' J
            Case "43" : Return "112331" ' K
            Case "44" : Return "132131" ' L
            Case "45" : Return "113123" ' M
            Case "46" : Return "113321" ' N
            Case "47" : Return "133121" ' O
            Case "48" : Return "313121" ' P
            Case "49" : Return "211331" ' Q
            Case "50" : Return "231131" ' R
            Case "51" : Return "213113" ' S
            Case "52" : Return "213311" ' T
            Case "53" : Return "213131" ' U
            Case "54" : Return "311123" ' V
            Case "55" : Return "311321" ' W
            Case "56" : Return "331121" ' X
            Case "57" : Return "312113" ' Y
            Case "58" : Return "312311" ' Z
            Case "59" : Return "332111" ' [
            Case "60" : Return "314111" ' \
            Case "61" : Return "221411" ' ]
            Case "62" : Return "431111" ' ^
            Case "63" : Return "111224" ' _
            Case "64" : Return "111422" ' NUL
            Case "65" : Return "121124" ' SOH
            Case "66" : Return "121421" ' STX
            Case "67" : Return "141122" ' ETX
            Case "68" : Return "141221" ' EOT
            Case "69" : Return "112214" ' ENQ
            Case "70" : Return "112412" ' ACK
            Case "71" : Return "122114" ' BEL
            Case "72" : Return "122411"
            Case "73" : Return "142112"
            Case "74" : Return "142211"
            Case "75" : Return "241211"
            Case "76" : Return "221114"
            Case "77" : Return "413111"
            Case "78" : Return "241112"
            Case "79" : Return "134111"
            Case "80" : Return "111242"
            Case "81" : Return "121142"
            Case "82" : Return "121241"
            Case "83" : Return "114212"
            Case "84" : Return "124112"
            Case "85" : Return "124211"
            Case "86" : Return "411212"
            Case "87" : Return "421112"
            Case "88" : Return "421211"
            Case "89" : Return "212141"
            Case "90" : Return "214121"
            Case "91" : Return "412121"
            Case "92" : Return "111143"
            Case "93" : Return "111341"
            Case "94" : Return "131141"
            Case "95" : Return "114113"
            Case "96" : Return "114311"
            Case "97" : Return "411113"
            Case "98" : Return "411311"
            Case "99" : Return "113141"
            Case "100" : Return "114131"
            Case "101" : Return "311141"
            Case "102" : Return "411131" ' FNC1
            Case "103" : Return "211412" ' StartA
            Case "104" : Return "211214" ' StartB
            Case "START" : Return "211232" ' START!!!!!!!!
            ' Unlike the six-digit data symbols, this pattern has seven widths, so the barcode
            ' ends on a black bar.
            Case "STOP" : Return "2331112" ' Used to end
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Computes the Code 128 check value as a weighted sum modulo 103, and walks the digits exactly
    ''' as GetRepresentacao does.
    ''' </summary>
    Private Function GetDigitoVerificador(ByVal pDados As String) As String
        ' The sum starts with the start symbol's value, 105, at weight 1. Each data symbol then
        ' gets weight 1, 2, 3 and so on, in order.
        Dim vSum As Integer = 105
        Dim w As Integer = 1
        Dim vSumCheck As Integer = 0
        Dim i As Integer = Len(pDados)

        For vPos As Integer = 1 To i Step 2
            If vPos = i Then
                ' The trailing single digit contributes two symbols: 100 at weight w and 16 plus
                ' the digit at weight w + 1.
                vSum += w * 100 + (w + 1) * (16 + CDbl(Mid(pDados, vPos, 1)))
            Else
                vSum += w * CDbl(Mid(pDados, vPos, 2))
            End If
            w += 1
        Next vPos

        ' Example for "12345": 105 + 1×12 + 2×34 + 3×100 + 4×21 = 569, and 569 mod 103 = 54,
        ' formatted as "54". The result is always between 0 and 102.
        vSumCheck = vSum Mod 103
        GetDigitoVerificador = Format(vSumCheck, "00")
    End Function

End Class
