Public Enum WorkSheetMode
    [ReadOnly]
    ReadWrite
End Enum
