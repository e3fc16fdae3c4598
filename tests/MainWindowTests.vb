''' <summary>
''' Each job of the main window, driven through its controls as a user would.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' The board's first solution in the search's order: each entry is a row number and a column
    ''' letter, with a trailing comma, so 1A is row 1, column A.
    ''' </summary>
    Private Const First As String = "1A,2E,3H,4F,5C,6G,7B,8D,"

    <Fact>
    Public Sub OpensOnTheInitialisedBoard()
        ' The counters read as constraint checks, then space pruned, so a new window shows no work
        ' done.
        Using s As New Session
            Assert.StartsWith("Initializing data structures...", s.Log)
            Assert.Equal("Data structures initialized.", s.LastLine)
            Assert.Equal("0/0", s.Counters)
        End Using
    End Sub

    <Fact>
    Public Sub StartStopsAtTheFirstSolutionAndRestartAsksFirst()
        Using s As New Session
            ' With the default answer of No, the Solution dialog ends the search at its first
            ' solution and the button offers Re&start.
            Assert.Equal("Re&start", s.Click())
            Assert.Equal({First}, s.Solutions)
            Dim log = s.Log
            Dim counters = s.Counters

            ' Declining the Restart dialog leaves the log untouched.
            Assert.Equal("Re&start", s.Click())
            Assert.Equal(log, s.Log)

            ' Only Restart is accepted, so the new search again stops at its first Solution
            ' dialog.
            s.Answer = Function(kind) If(kind = "Restart", DialogResult.Yes, DialogResult.No)
            Assert.Equal("Re&start", s.Click())
            Assert.Equal({"Solution", "Restart", "Restart", "Solution"}, s.Boxes)
            ' Cleared before the new search, so both runs log and count the same.
            Assert.Equal(log, s.Log)
            Assert.Equal(counters, s.Counters)
        End Using
    End Sub

    <Fact>
    Public Sub FindsAll92Solutions()
        Using s As New Session
            ' Answering Yes to every dialog keeps the search going past each solution until it
            ' runs out.
            s.Answer = Function(kind) DialogResult.Yes
            s.Click()
            Assert.Equal("No more solutions could be found (Solutions found:92)", s.LastLine)
            Assert.Equal(92, s.Solutions.Distinct().Count())
            Assert.Equal("1A,2F,3H,4C,5G,6D,7B,8E,", s.Solutions(1))
            For Each solution In s.Solutions
                ' Take(8) drops the empty piece after the trailing comma; Asc minus 64 turns a
                ' column letter into a number, so "2F" gives 70 - 64 = 6.
                Dim cols = solution.Split(","c).Take(8).Select(Function(q) Asc(q(1)) - 64).ToArray()
                For r = 0 To 7
                    For q = 0 To r - 1
                        ' The queens attack each other if they share a column or if the column gap
                        ' equals the row gap, for example rows 0 and 1 in columns 1 and 2.
                        Assert.False(cols(r) = cols(q) Or Math.Abs(cols(r) - cols(q)) = r - q, solution)
                    Next
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub StopAsksWhetherToContinue()
        Using s As New Session
            s.StopClicks = 1
            ' Yes to the Stop dialog lets the search carry on to its first solution.
            s.Answer = Function(kind) If(kind = "Stop", DialogResult.Yes, DialogResult.No)
            s.Click()
            Assert.Equal({First}, s.Solutions)

            s.StopClicks = 1
            ' This time Stop is answered No, which ends the search and logs that it stopped; Boxes
            ' still holds the first round's two dialogs.
            s.Answer = Function(kind) If(kind = "Restart", DialogResult.Yes, DialogResult.No)
            Assert.Equal("Re&start", s.Click())
            Assert.Equal({"Stop", "Solution", "Restart", "Stop"}, s.Boxes)
            Assert.Contains("BackMarking stopped...", s.Log)

            ' Restart clicked while the stopped search is still paused in Delay.
            Dim restart = New MethodInvoker(AddressOf CType(s.Find("cmdStart"), Button).PerformClick)
            ' BeginInvoke queues the click until the TextChanged handler has returned.
            AddHandler s.Find("txtLog").TextChanged,
                Sub() If s.LastLine = "BackMarking stopped..." Then s.Main.BeginInvoke(restart)
            s.Boxes.Clear()
            s.Solutions.Clear()
            s.StopClicks = 1
            Assert.Equal("Re&start", s.Click())
            ' The queued Restart is accepted, and only one solution follows, so the stopped search
            ' adds nothing after it.
            Assert.Equal({"Restart", "Stop", "Restart", "Solution"}, s.Boxes)
            Assert.Equal({First}, s.Solutions)
            Assert.Equal("Solution found: " & First, s.LastLine)
        End Using
    End Sub

    <Fact>
    Public Sub SpeedSetsThePauseBetweenSteps()
        Using s As New Session
            ' The tests check only these ranges: 250 to 499 ms at speed 7 and at most 100 ms at
            ' speed 10.
            s.Speed.Value = 7
            Dim watch = Diagnostics.Stopwatch.StartNew()
            s.Main.Delay()
            Assert.InRange(watch.ElapsedMilliseconds, 250, 499)

            s.Speed.Value = 10
            watch.Restart()
            s.Main.Delay()
            Assert.InRange(watch.ElapsedMilliseconds, 0, 100)
        End Using
    End Sub

    <Fact>
    Public Sub SymbolsOpensItsDialog()
        Using s As New Session
            ' Session answers the frmSymbols dialog No, which closes it.
            CType(s.Find("cmdSymbols"), Button).PerformClick()
            Assert.Equal({"Symbols"}, s.Boxes)
        End Using
    End Sub

End Class
