Partial Public Module VST

    ''' <summary>
    ''' Filter index that SaveAll passes to SaveDocument and SaveWindowPane: SaveAuto is the first
    ''' filter of their save dialogs (the native format), the same as their default index.
    ''' </summary>
    Public Enum SaveState As Integer
        SaveAuto = 1
    End Enum

End Module
