''' <summary>
''' The rules that the search rests on, through frmMain's own public methods.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub AttackedSquareIsRefusedAndMarkedWithTheLowestAttackerFromLowUnit()
        Using s As New Session
            ' Queens at 1A and 2C leave 3E free.
            s.Main.SetQueen(1, 1)
            s.Main.SetQueen(2, 3)
            Assert.True(s.Main.isLegalSquare(3, 5))
            ' 3A shares column A with row 1, and 3B is on 2C's diagonal.
            Assert.False(s.Main.isLegalSquare(3, 1))
            Assert.Equal("3A not supported by row 1.", s.LastLine)
            Assert.False(s.Main.isLegalSquare(3, 2))
            Assert.Equal("3B not supported by row 2.", s.LastLine)
            ' 3C is attacked by both rows, and the message names row 1, the lowest.
            Assert.False(s.Main.isLegalSquare(3, 3))
            Assert.Equal("3C not supported by row 1.", s.LastLine)
            Assert.Equal("0", s.Find("lblSpacePruned").Text)

            ' Row 3 fails, so row 2 is revisited and row 1 is not compared again.
            Assert.Equal(2, s.Main.BackTrackTo(3))
            ' Row 1 was not moved, so this time only row 2 is compared, and the skipped comparison
            ' adds 1 to lblSpacePruned.
            Assert.False(s.Main.isLegalSquare(3, 3))
            Assert.Equal("3C not supported by row 2.", s.LastLine)
            Assert.Contains("...don't check against (was ok):" & vbCrLf & "     1A, ", s.Log)
            Assert.Equal("1", s.Find("lblSpacePruned").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChecksSavedCountsEachSkippedSquareAndEachRowNotCompared()
        Using s As New Session
            s.Click()
            Dim header = ""
            Dim skipped = 0
            Dim notCompared = 0
            For Each line In s.Log.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                ' Unindented lines are headers; each indented line belongs to the last header
                ' seen.
                If Not line.StartsWith(" ") Then
                    header = line
                ElseIf header.StartsWith("Don't check (will fail)") Then
                    skipped += 1
                ElseIf header = "...don't check against (was ok):" Then
                    ' Each entry ends with a comma, so "     1A, " splits into 2 pieces and counts
                    ' 1.
                    notCompared += line.Split(","c).Length - 1
                End If
            Next
            Assert.InRange(skipped, 1, 1000)
            ' Each skipped square and each skipped row comparison adds exactly 1 to
            ' lblSpacePruned.
            Assert.Equal((skipped + notCompared).ToString(), s.Find("lblSpacePruned").Text)
        End Using
    End Sub

End Class
