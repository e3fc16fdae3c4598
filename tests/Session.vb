<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens frmMain as the program does, at speed 10, and answers each dialog it shows with what
''' Answer returns for that dialog's kind: Stop, Symbols, Restart, Solution or End.
''' </summary>
Public NotInheritable Class Session
    Implements IDisposable

    Public ReadOnly Main As New frmMain
    Public Answer As Func(Of String, DialogResult) = Function(kind) DialogResult.No
    Public ReadOnly Boxes As New List(Of String)
    Public ReadOnly Solutions As New List(Of String)
    ''' <summary>Clicks on Stop still to be made while a search runs.</summary>
    Public StopClicks As Int32
    Private WithEvents Clock As New Timer With {.Interval = 20}

    Public Sub New()
        Main.Show()
        Speed.Value = 10
        Clock.Start()
    End Sub

    Public Function Find(ByVal name As String) As Control
        Return Main.Controls.Find(name, True)(0)
    End Function

    Public ReadOnly Property Speed As NumericUpDown
        Get
            Return Find("nudSpeed")
        End Get
    End Property

    Public ReadOnly Property Log As String
        Get
            Return Find("txtLog").Text
        End Get
    End Property

    Public ReadOnly Property LastLine As String
        Get
            Return Log.TrimEnd().Split(ChrW(10)).Last().Trim()
        End Get
    End Property

    Public ReadOnly Property Counters As String
        Get
            Return Find("lblConstraintChecks").Text & "/" & Find("lblSpacePruned").Text
        End Get
    End Property

    ''' <summary>Clicks Start, Stop or Restart and returns when the click's search has ended.</summary>
    Public Function Click() As String
        CType(Find("cmdStart"), Button).PerformClick()
        Return Find("cmdStart").Text
    End Function

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        Dim open = Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot Main).ToList()
        For Each box In open.Where(Function(f) f.DialogResult = DialogResult.None)
            Dim kind As String
            If box.Text = "BackMarking Paused" Then
                kind = "Stop"
            ElseIf TypeOf box Is frmSymbols Then
                kind = "Symbols"
            ElseIf Find("cmdStart").Text = "Re&start" Then
                kind = "Restart"
            ElseIf LastLine.StartsWith("Solution found: ") Then
                kind = "Solution"
                Solutions.Add(LastLine.Substring(16))
            Else
                kind = "End"
            End If
            Boxes.Add(kind)
            box.DialogResult = Answer(kind)
        Next
        If open.Count = 0 And StopClicks > 0 And Find("cmdStart").Text = "&Stop" Then
            StopClicks -= 1
            ' A click made here would open its dialog inside this Tick, and no Tick answers it.
            Main.BeginInvoke(New MethodInvoker(AddressOf CType(Find("cmdStart"), Button).PerformClick))
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Stop()
        Main.Dispose()
    End Sub

End Class
