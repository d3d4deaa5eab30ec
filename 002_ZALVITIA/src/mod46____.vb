''' <summary>
''' Declares one public module-wide String array, unsized until other code assigns it.
''' </summary>
Module mod46売掛集計
    Public SEIKYU_MEISAI_SORTKEY() As String

End Module
