' Declares message severities, the kinds of table the program distinguishes, and the grid contract
' for inserting, commenting and uncommenting rows and tracking edits.
Option Explicit On
Public Enum MessageType
    None = 0
    ErrorMessage = 1
    Warning = 2

End Enum

Public Enum TableType
    ObjectMap = 0
    TestData = 1
    StepTables = 2
    SuiteTables = 3
    CycleDriverTables = 4
    RecoveryTables = 5
    StepLog = 6
    SuiteLog = 7
    CycleLog = 8
    LogGraph = 9
End Enum
Public Interface ISpiralGrids

    Sub InsertNewRow(ByVal strPosition As String)
    Sub CommentSelectedRows()
    Sub UnCommentSelectedRows()

    Property HasValueChanged() As Boolean
    Function IsLastRow() As Boolean
End Interface
