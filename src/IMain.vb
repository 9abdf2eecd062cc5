''' <summary>
''' Declares three parameterless clearing routines and sets no order for calling them.
''' </summary>
Public Interface IMain
    Sub Clear_IB()
    Sub Clear_Sub()
    Sub Clear_Data()
End Interface
