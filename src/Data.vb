''' <summary>
''' Size of the board that frmMain searches.
''' </summary>
Public Module Data

    Public Const Rows As Int32 = 8
    Public Const Cols As Int32 = 8

End Module
