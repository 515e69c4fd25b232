''' <summary>
''' Declares one shared Byte array, unsized until given bounds with ReDim.
''' </summary>
Module ModuleSearch

    Public SearchNum() As Byte

End Module
