Imports System.Drawing.Font
Imports Microsoft.VisualBasic

Module mod90FONT

    ''' <summary>
    ''' These pens and fonts are created once and shared through the module. The f fonts all use the
    ''' same face in regular style and differ only in point size.
    ''' </summary>
    Public P1B As New System.Drawing.Pen(Drawing.Color.Black, 1)
    Public P1G As New System.Drawing.Pen(Drawing.Color.Gray, 1)

    Public f12 As New System.Drawing.Font("ＭＳ ゴシック", 12)
    Public f11 As New System.Drawing.Font("ＭＳ ゴシック", 11)
    Public f10 As New System.Drawing.Font("ＭＳ ゴシック", 10)
    Public f9 As New System.Drawing.Font("ＭＳ ゴシック", 9)
    Public f8 As New System.Drawing.Font("ＭＳ ゴシック", 8)
    Public f7 As New System.Drawing.Font("ＭＳ ゴシック", 7)
    Public f6 As New System.Drawing.Font("ＭＳ ゴシック", 6)

    ''' <summary>
    ''' Returns a new Font on every call at the given point size. strFONT "P" picks the proportional
    ''' ＭＳ Ｐゴシック, and any other value picks ＭＳ ゴシック.
    ''' </summary>
    Public Function F(intPOINT As Integer, _
             Optional ByVal strFONT As String = "", _
             Optional ByVal stBOLD As String = "") As Font

        Dim fontName As String 'フォント

        Select Case strFONT 'フォントの種類を選択
            Case "P"
                fontName = "ＭＳ Ｐゴシック"
            Case Else
                fontName = "ＭＳ ゴシック"
        End Select

        ' stBOLD is set to "B" here, so whatever the caller passes, the Select takes the Bold
        ' branch.
        stBOLD = "B"
        Select Case stBOLD  '太字
            Case "B"
                F = New System.Drawing.Font(fontName, intPOINT, System.Drawing.FontStyle.Bold)

            Case Else
                If M_SYSF_TB(72).PARA3 = "1" Then
                    F = New System.Drawing.Font(fontName, intPOINT, System.Drawing.FontStyle.Bold)
                Else
                    F = New System.Drawing.Font(fontName, intPOINT, System.Drawing.FontStyle.Regular)
                End If
        End Select

    End Function

End Module
