''' <summary>
''' The POS printer constants the dialogs use, with the values their comments give.
''' </summary>
Public Module OPOS_xPrinter_Const
    Public Const PTR_S_RECEIPT As Integer = 2
    Public Const PTR_TP_TRANSACTION As Integer = 11
    Public Const PTR_TP_NORMAL As Integer = 12
    Public Const PTR_BM_ASIS As Integer = -11
    Public Const PTR_BM_CENTER As Integer = -2
End Module
