''' <summary>
''' Tells what each symbol that frmMain draws on the board means.
''' </summary>
Public Class frmSymbols

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
