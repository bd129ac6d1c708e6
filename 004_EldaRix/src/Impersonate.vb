''' <summary>
''' Holder of two hidden strings the code sets and reads (the trial-stamp key name and a part of
''' the key check). Nothing is decoded and no plain text stands in for them: both are declared
''' empty.
''' </summary>
Module Impersonate
    Public i2 As String = ""
    Public d2 As String = ""
End Module
