''' <summary>
''' Draws a 13-digit JAN barcode onto a print page, one vertical line per module. JAN_BARCODE_SETUP
''' fills the shared PREFIX and DATACR tables. It must run before JAN_BARCODE_SAKUSEI, which reads
''' them. The first digit picks a PREFIX entry that decides, for digits two to seven, which DATACR
''' row gives each digit's seven-module pattern; digits eight to thirteen always use row 2. Guard
''' and center bars are drawn taller than data bars, and the digits are printed beneath at fixed
''' offsets.
''' </summary>
Module mod51PRINTJANCODE
    ''' <summary>
    ''' Indexed by the first digit. Each of its six characters picks the table row for one of digits
    ''' two to seven: "O" picks row 0, and any other character picks row 1.
    ''' </summary>
    Public PREFIX(9) As String                   'JAN　先頭文字配列
    ''' <summary>
    ''' Indexed by row, then digit. Each entry holds seven modules from left to right, with "0"
    ''' drawn white and "1" drawn black.
    ''' </summary>
    Public DATACR(2, 9) As String                'JAN　データ文字配列
    '********************************************************************************************
    'JAN用のデータ作成
    '********************************************************************************************
    Public Sub JAN_BARCODE_SETUP()
        PREFIX(0) = "OOOOOO"
        PREFIX(1) = "OOEOEE"
        PREFIX(2) = "OOEEOE"
        PREFIX(3) = "OOEEEO"
        PREFIX(4) = "OEOOEE"
        PREFIX(5) = "OEEOOE"
        PREFIX(6) = "OEEEOO"
        PREFIX(7) = "OEOEOE"
        PREFIX(8) = "OEOEEO"
        PREFIX(9) = "OEEOEO"

        DATACR(0, 0) = "0001101"
        DATACR(0, 1) = "0011001"
        DATACR(0, 2) = "0010011"
        DATACR(0, 3) = "0111101"
        DATACR(0, 4) = "0100011"
        DATACR(0, 5) = "0110001"
        DATACR(0, 6) = "0101111"
        DATACR(0, 7) = "0111011"
        DATACR(0, 8) = "0110111"
        DATACR(0, 9) = "0001011"

        DATACR(1, 0) = "0100111"
        DATACR(1, 1) = "0110011"
        DATACR(1, 2) = "0011011"
        DATACR(1, 3) = "0100001"
        DATACR(1, 4) = "0011101"
        DATACR(1, 5) = "0111001"
        DATACR(1, 6) = "0000101"
        DATACR(1, 7) = "0010001"
        DATACR(1, 8) = "0001001"
        DATACR(1, 9) = "0010111"

        DATACR(2, 0) = "1110010"
        DATACR(2, 1) = "1100110"
        DATACR(2, 2) = "1101100"
        DATACR(2, 3) = "1000010"
        DATACR(2, 4) = "1011100"
        DATACR(2, 5) = "1001110"
        DATACR(2, 6) = "1010000"
        DATACR(2, 7) = "1000100"
        DATACR(2, 8) = "1001000"
        DATACR(2, 9) = "1110100"
    End Sub

    '*********************************************************************************************
    'JANコード　　作成　印刷
    '*********************************************************************************************
    Public Sub JAN_BARCODE_SAKUSEI(e As Printing.PrintPageEventArgs, strJANCODE As String, X As Integer, Y As Integer, H As Integer, Optional W As Integer = 1)
        Try
            ' Black bars use a slightly wider pen than white ones. Both pens and the font are
            ' disposed when drawing ends.
            Using pBLACK As New Pen(Color.Black, 1.1), pWHITE As New Pen(Color.White, 1)
                Dim intNO, intX, intN As Short
                Dim intKeta As Integer
                Dim strPREFIX, strJANDATA As String
                Dim intY As Short

                'start
                '13桁の場合　先頭桁数字を確認
                intNO = Mid(strJANCODE, 1, 1)
                ' intX holds the left edge of the next module and moves W per module. A non-digit
                ' character here or in the loop makes the conversion throw, and the empty Catch
                ' then ends drawing silently, leaving only the bars already drawn.
                intX = X
                strPREFIX = PREFIX(intNO)
                strJANDATA = ""
                ' Guard and center bars run H+4 down from Y, but data bars only H, so the space
                ' below the data bars holds the printed digits.
                intY = H + 4  '上４ｍｍ手前と４ｍｍ大きく
                Using objSeikei As New Font("ＭＳゴシック", 6, FontStyle.Bold)

                    e.Graphics.DrawLine(pBLACK, intX, Y, intX, Y + intY)                         '黒
                    intX = intX + W
                    e.Graphics.DrawLine(pWHITE, intX, Y, intX, Y + intY)                         '白
                    intX = intX + W
                    e.Graphics.DrawLine(pBLACK, intX, Y, intX, Y + intY)                         '黒
                    intX = intX + W

                    ' Encodes digits 2 to 13. The thirteenth is drawn as given; no check digit is
                    ' computed. Example: first digit 4 gives PREFIX "OEOOEE", so digit 2 uses row
                    ' 0, digit 3 row 1, digits 4 and 5 row 0, and digits 6 and 7 row 1.
                    For intN = 2 To 13
                        intNO = Mid(strJANCODE, intN, 1)
                        If intN < 8 Then    '前半６桁
                            If Mid(strPREFIX, intN - 1, 1) = "O" Then      'オッドパリテイ
                                strJANDATA = DATACR(0, intNO)
                            Else
                                strJANDATA = DATACR(1, intNO)
                            End If
                        Else         '後半６桁
                            strJANDATA = DATACR(2, intNO)
                        End If
                        For intKeta = 1 To 7
                            If Mid(strJANDATA, intKeta, 1) = "0" Then
                                e.Graphics.DrawLine(pWHITE, intX, Y, intX, Y + H)
                                intX = intX + W
                            Else
                                e.Graphics.DrawLine(pBLACK, intX, Y, intX, Y + H)
                                intX = intX + W
                            End If
                        Next
                        '真ん中７桁目
                        If intN = 7 Then
                            '7桁の場合  ｾﾝﾀｰ部
                            e.Graphics.DrawLine(pWHITE, intX, Y, intX, Y + intY)             '白
                            ' The center pattern follows the 3 start modules and 42 left-half
                            ' modules. With W=1 it covers X+45 to X+49, and the right half starts
                            ' at X+50.
                            intX = intX + W
                            e.Graphics.DrawLine(pBLACK, intX, Y, intX, Y + intY)            '黒
                            intX = intX + W
                            e.Graphics.DrawLine(pWHITE, intX, Y, intX, Y + intY)             '白
                            intX = intX + W
                            e.Graphics.DrawLine(pBLACK, intX, Y, intX, Y + intY)             '黒
                            intX = intX + W
                            e.Graphics.DrawLine(pWHITE, intX, Y, intX, Y + intY)            '白
                            intX = intX + W
                        End If
                    Next
                    '終わりパターン
                    e.Graphics.DrawLine(pBLACK, intX, Y, intX, Y + intY)             '黒
                    ' The end guard closes the 95-module symbol. With W=1 the last bar is at X+94
                    ' and intX finishes at X+95.
                    intX = intX + W
                    e.Graphics.DrawLine(pWHITE, intX, Y, intX, Y + intY)             '白
                    intX = intX + W
                    e.Graphics.DrawLine(pBLACK, intX, Y, intX, Y + intY)             '黒
                    intX = intX + W
                    'JANCODE記述
                    e.Graphics.DrawString(Mid(strJANCODE, 1, 1), objSeikei, Brushes.Black, X + 3, Y + H)   '始め
                    ' The text x offsets of 3, 12 and 53 are fixed and do not scale with W. The
                    ' first digit, digits 2 to 7 and digits 8 to 13 are each printed from Y+H.
                    e.Graphics.DrawString(Mid(strJANCODE, 2, 6), objSeikei, Brushes.Black, X + 3 + 9, Y + H)
                    e.Graphics.DrawString(Mid(strJANCODE, 8, 6), objSeikei, Brushes.Black, X + 3 + 9 + 41, Y + H)  '後半
                End Using
            End Using
        Catch ex As Exception

        End Try
    End Sub
End Module
