' Declares a public Boolean function with no statements, so it returns False.
Option Strict On
Option Explicit On
Module modA5マスタアップロード
    Public Function SIWAKE_UPLORD() As Boolean

    End Function
End Module
