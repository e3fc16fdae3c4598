' Runs an animated backmarking search for N-queens placements on a Data.Rows by Data.Cols board,
' one queen per row, drawing each step on bmpBoard in picBoard and logging it to txtLog.
' BackMarking walks rows and columns, skips squares whose intBoard mark and the row's intLowUnit
' show they must still fail, tests the rest with isLegalSquare, records results through SetQueen
' or MarkConflict, and calls BackTrackTo when a row runs out of columns. The search runs on the UI
' thread, and Delay pumps messages so Stop and the speed control stay live, which lets
' cmdStart_Click be re-entered while a search is paused. gInitForm must run before any drawing
' because it creates bmpBoard, and InitSimulation resets the board, arrays and counters before
' each run.
Imports System.Threading
Imports System.Drawing.Color

Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private objfrmSymbols As frmSymbols
    Private bmpBoard As Bitmap
    ''' <summary>
    ''' Pause in milliseconds after each visible step; 750 is the value nudSpeed setting 5 maps to.
    ''' </summary>
    Private intDelay As Int32 = 750
    Private intConstraintChecks As Int32
    Private intSpacePruned As Int32
    ''' <summary>
    ''' Set by Stop and polled by BackMarking before each column, so a stopped search ends at its
    ''' next square.
    ''' </summary>
    Private blnFinishBackMarking As Boolean
    ''' <summary>
    ''' blnSearching marks an outer cmdStart_Click already running a search; blnRestart asks that
    ''' outer loop to run once more.
    ''' </summary>
    Private blnSearching As Boolean
    Private blnRestart As Boolean
    ''' <summary>
    ''' Red and green parts of the pen for pruned-square marks, chosen at random once per run of
    ''' pruned squares so each run shares one color.
    ''' </summary>
    Private intRColorPruned As Int32
    Private intGColorPruned As Int32

    ' Backmarking variables
    Private intAssignment() As Int32
    ''' <summary>
    ''' Per-square mark, 1-based: 0 means never tested, 1000 means a queen was placed there, and any
    ''' other value is the earlier row whose queen caused the square's last conflict.
    ''' </summary>
    Private intBoard(,) As Int32
    ''' <summary>
    ''' Per row, the lowest earlier row whose queen may have moved since this row was last tried;
    ''' rows below it need no recheck.
    ''' </summary>
    Private intLowUnit() As Int32
    ''' <summary>
    ''' Highest row that has held a queen, which bounds how far BackTrackTo has to clear.
    ''' </summary>
    Private MaxQueenSet As Int32
    Private intSolFound As Int32


    ''' <summary>
    ''' ReDim zero-fills the arrays, so every assignment and mark restarts at 0; index 0 is left
    ''' unused because rows and columns count from 1.
    ''' </summary>
    Public Sub InitData()

        ReDim intAssignment(Data.Rows)
        ReDim intBoard(Data.Rows, Data.Cols)
        ReDim intLowUnit(Data.Rows)
        MaxQueenSet = 0

        Dim intRow As Byte
        intConstraintChecks = 0
        intSpacePruned = 0

        ' A low unit of 1 makes the first visit of each row check it against every earlier row.
        For intRow = 1 To Data.Rows
            intLowUnit(intRow) = 1
        Next

        logWrite("Initializing data structures...", 1)
        logWrite("Assignment(1.." & Data.Rows & ") = 0", 2)
        logWrite("Mark(1.." & Data.Rows & ",1.." & Data.Cols & ") = 0", 2)
        logWrite("LowUnit(1.." & Data.Rows & ") = 1", 2)
        logWrite("Data structures initialized.", 1)
    End Sub

    ''' <summary>
    ''' Tests pRow/pCol against the queens of earlier rows, but only those at or above the row's low
    ''' unit; lower rows are counted as pruned because their queens have not moved since they last
    ''' passed. On the first attack it records the culprit row through MarkConflict and returns
    ''' False.
    ''' </summary>
    Public Function isLegalSquare(ByVal pRow As Int32, _
                                  ByVal pCol As Int32) As Boolean
        Dim i As Int32
        Dim sBefore As String
        Dim sBeforeSpacePruned As String
        Dim blnSpacePruned As Boolean
        Dim blnOtherChecks As Boolean

        ' Seeds Rnd for the pruned-mark colors.
        Randomize()

        ' The first row has no earlier queens, so every square in it is legal.
        If pRow = 1 Then
            Return True
        End If

        gFocusSquare(pRow, pCol, 1)

        ' Chr(64 + col) names columns by letter, so column 1 logs as A.
        logWrite("Checking " & pRow & Chr(64 + pCol) & "...", 1)
        For i = 1 To pRow - 1
            If i >= intLowUnit(pRow) Then
                sBefore = sBefore & i & Chr(64 + intAssignment(i)) & ", "
                intConstraintChecks = intConstraintChecks + 1
                ' Same column or equal row and column distances means an attack; with row 1 at
                ' column 2 (B), square 3D gives |3-1| = |4-2| = 2, so it is marked with culprit 1.
                If intAssignment(i) = pCol Or Math.Abs(pRow - i) = Math.Abs(pCol - intAssignment(i)) Then
                    If blnOtherChecks = True Then
                        logWrite("...don't check against (was ok):", 1)
                        logWrite(sBeforeSpacePruned, 2)
                        logWrite("but check against...", 1)
                        logWrite(sBefore, 2)
                    Else
                        logWrite("...against:", 2)
                        logWrite(sBefore, 2)
                    End If
                    Delay()
                    lblConstraintChecks.Text = intConstraintChecks
                    MarkConflict(pRow, pCol, i)
                    Return False
                End If
            Else
                blnOtherChecks = True
                sBeforeSpacePruned = sBeforeSpacePruned & i & Chr(64 + intAssignment(i)) & ", "
                intSpacePruned = intSpacePruned + 1
                lblSpacePruned.Text = intSpacePruned
                ' The color is picked on the first pruned row only, so all triangles drawn in one
                ' call match.
                If blnSpacePruned = False Then
                    intRColorPruned = Int(255 * Rnd())
                    intGColorPruned = Int(255 * Rnd())
                    blnSpacePruned = True
                End If
                gFocusSquare(i, intAssignment(i), 3)
            End If
        Next i

        If blnOtherChecks = True Then
            logWrite("...don't check against (was ok):", 1)
            logWrite(sBeforeSpacePruned, 2)
            logWrite("but check against:", 1)
            logWrite(sBefore, 2)
        Else
            logWrite("...against:", 2)
            logWrite(sBefore, 2)
        End If
        Delay()
        lblConstraintChecks.Text = intConstraintChecks

        Return True
    End Function

    ''' <summary>
    ''' Records the queen in intAssignment and marks its square 1000, which is above any low unit,
    ''' so BackMarking always retests that square on later visits.
    ''' </summary>
    Public Sub SetQueen(ByVal pRow As Byte, ByVal pCol As Byte)
        intBoard(pRow, pCol) = 1000
        intAssignment(pRow) = pCol
        If pRow > MaxQueenSet Then
            MaxQueenSet = pRow
        End If
        gDrawQueen(pRow, pCol, Blue)

        logWrite("Place queen: " & pRow & Chr(64 + pCol) & ".", 1)
        Delay()
    End Sub

    ''' <summary>
    ''' Stores the culprit row as the square's mark and draws that number on it, so BackMarking can
    ''' later skip the square while that culprit stays unchanged.
    ''' </summary>
    Public Sub MarkConflict(ByVal pRow As Int32, _
                            ByVal pCol As Int32, _
                            ByVal pCulpritQueen As Int32)
        intBoard(pRow, pCol) = pCulpritQueen
        gDrawText(pCulpritQueen, pRow, pCol, Black)

        logWrite(pRow & Chr(64 + pCol) & " not supported by row " & pCulpritQueen & ".", 1)
        Delay()
    End Sub

    ''' <summary>
    ''' Undoes rows pRow through MaxQueenSet + 1, clearing their queens and lowering their low units
    ''' to pRow - 1, and returns pRow - 1 as the row to resume. Example: row 5 exhausted with
    ''' MaxQueenSet 6 walks rows 7, 6 and 5, sets their low units to 4 where required, clears their
    ''' queens and returns 4.
    ''' </summary>
    Public Function BackTrackTo(ByVal pRow As Int32) As Int32
        Dim i As Int32

        Dim intCurRowtoSet As Int32
        intCurRowtoSet = pRow - 1

        ' If the target row's queen already sits in the last column, that row is exhausted too and
        ' BackMarking will backtrack again from it at once.
        If intAssignment(intCurRowtoSet) < Data.Cols Then
            logWrite("Backtracking to row " & intCurRowtoSet & "...", 1)
        Else
            logWrite("Reject all values in row " & pRow & "...", 1)
        End If

        ' Step -1 walks downward; when MaxQueenSet + 1 is below pRow the body never runs.
        For i = MaxQueenSet + 1 To pRow Step -1

            ' Before any solution, a low unit still at its initial 1 is replaced outright;
            ' afterwards only pRow is forced and other rows only ever get a smaller value.
            If intSolFound = 0 Then
                If intLowUnit(i) = 1 Or i = pRow Then
                    intLowUnit(i) = intCurRowtoSet
                    gDrawLowUnit(i, intCurRowtoSet)
                ElseIf intCurRowtoSet < intLowUnit(i) Then
                    intLowUnit(i) = intCurRowtoSet
                    gDrawLowUnit(i, intCurRowtoSet)
                End If
            Else
                If i = pRow Then
                    intLowUnit(i) = intCurRowtoSet
                    gDrawLowUnit(i, intCurRowtoSet)
                ElseIf intCurRowtoSet < intLowUnit(i) Then
                    intLowUnit(i) = intCurRowtoSet
                    gDrawLowUnit(i, intCurRowtoSet)
                End If
            End If

            If intAssignment(i) > 0 Then
                gDrawQueen(pRow, intAssignment(i), LightBlue)
                intAssignment(i) = 0
            End If
            ' Shows the target row's queen as pending by redrawing it light blue.
            gDrawQueen(intCurRowtoSet, intAssignment(intCurRowtoSet), LightBlue)
        Next

        Return intCurRowtoSet

    End Function

    ''' <summary>
    ''' Main search loop: for each row it tries columns after the current queen, pruning or testing
    ''' each square, and moves on at the first legal one. When a row runs dry it backtracks by
    ''' rewinding the row counter i, and reports solutions one at a time through a dialog.
    ''' </summary>
    Public Sub BackMarking()
        Dim i As Int32 ' indexes
        Dim ii As Int32
        Dim r As Int32
        Dim blnOtherChecks As Boolean
        Dim strSolution As String

        Randomize()

        Try
            For i = 1 To Data.Rows
                gFocusActualRow(i)

                ' Starting after the current queen's column means a row resumed after backtracking
                ' never retries the column it just left.
                For ii = intAssignment(i) + 1 To Data.Cols

                    If blnFinishBackMarking Then
                        Exit Sub
                    End If

                    ' A mark below the row's low unit names a culprit whose queen has not moved,
                    ' so the square must fail again; example: mark 2 with low unit 4 means rows 1
                    ' to 3 are unchanged and the square is skipped without checks.
                    If intBoard(i, ii) = 0 Or intBoard(i, ii) >= intLowUnit(i) Then
                        blnOtherChecks = False
                        If isLegalSquare(i, ii) Then
                            SetQueen(i, ii)
                            ' The last row being filled completes a solution; other rows leave the
                            ' column loop to start the next row.
                            If i = Data.Rows Then
                                For r = 1 To Data.Rows
                                    strSolution = strSolution & r & Chr(64 + intAssignment(r)) & ","
                                Next r
                                logWrite("Solution found: " & strSolution, 1)

                                intSolFound = intSolFound + 1
                                If MessageBox.Show("Solution " & intSolFound & " found: " & strSolution & _
                                                    vbCrLf & _
                                                    "Find next solution?", _
                                                    "BackMarking", _
                                                    MessageBoxButtons.YesNo, _
                                                    MessageBoxIcon.Question) = DialogResult.No Then
                                    cmdStart.Text = "Re&start"
                                    Return
                                Else
                                    strSolution = ""
                                    txtLog.Clear()
                                    ' Continuing the column loop here tries the next columns of
                                    ' the last row for further solutions, and lowering MaxQueenSet
                                    ' keeps BackTrackTo from reaching past the last row.
                                    MaxQueenSet -= 1
                                End If
                            Else
                                Exit For
                            End If
                        End If
                    Else
                        intSpacePruned = intSpacePruned + 1
                        lblSpacePruned.Text = intSpacePruned

                        ' Each run of consecutive pruned squares gets one log header and one new
                        ' color; a tested square or the row's end starts a new run.
                        If blnOtherChecks = False Then
                            logWrite("Don't check (will fail)... ", 1)
                            intRColorPruned = Int(255 * Rnd())
                            intGColorPruned = Int(255 * Rnd())
                            blnOtherChecks = True
                        End If

                        logWrite(i & Chr(64 + ii), 2)
                        gFocusSquare(i, ii, 2)

                        If ii = Data.Cols Then
                            blnOtherChecks = False
                        End If
                    End If
                Next ii

                'Retroceder
                If intAssignment(i) = 0 Or (ii = (Data.Cols + 1) And ii > intAssignment(i)) Then
                    ' The row is exhausted when it has no queen or its column loop ran to the end
                    ' (ii left at Data.Cols + 1); in row 1 with the last column used, every
                    ' placement has been tried and the search ends.
                    If i = 1 And intAssignment(i) = Data.Cols Then

                        If intSolFound = 0 Then
                            MsgBox("A solution could not be found", MsgBoxStyle.Information, "BackMarking")
                            logWrite("A solution could not be found", 1)
                        Else
                            MsgBox("No more solutions could be found (Solutions found:" & intSolFound & ")", MsgBoxStyle.Information, "BackMarking")
                            logWrite("No more solutions could be found (Solutions found:" & intSolFound & ")", 1)
                        End If
                        cmdStart.Text = "Re&start"
                        Exit Sub
                    Else
                        ' Subtracting one cancels the Next i increment, so the loop resumes at the
                        ' row BackTrackTo returned.
                        i = BackTrackTo(i) - 1
                    End If
                End If
            Next i
        Catch exp As Exception
            ' nothing
        End Try

        ' Also reached through the empty Catch, so an exception ends the search quietly with the
        ' button reset.
        cmdStart.Text = "Re&start"

    End Sub

    ''' <summary>
    ''' DoEvents lets the board repaint and clicks such as Stop run in the middle of the search,
    ''' then the thread sleeps for the chosen speed.
    ''' </summary>
    Public Sub Delay()
        Application.DoEvents()
        Thread.Sleep(intDelay)
    End Sub

    ''' <summary>
    ''' Clears the stop flag, solution count, log, labels and drawing before InitData rebuilds the
    ''' arrays for a new run.
    ''' </summary>
    Public Sub InitSimulation()

        intSolFound = 0
        blnFinishBackMarking = False
        gDrawBoard()
        txtLog.Clear()
        lblConstraintChecks.Text = "0"
        lblSpacePruned.Text = "0"

        ' Init data structures for new run
        InitData()
    End Sub

    ''' <summary>
    ''' gInitForm creates bmpBoard first, since gDrawBoard inside InitSimulation draws on it.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, _
                             ByVal e As System.EventArgs) _
                             Handles MyBase.Load
        gInitForm()
        InitSimulation()
    End Sub

    ''' <summary>
    ''' The caption doubles as state: &amp;Stop means a search is running, Re&amp;start means one
    ''' ended, and any other caption starts a run without asking.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As Object, _
                               ByVal e As System.EventArgs) _
                               Handles cmdStart.Click

        Dim sOperation As String = cmdStart.Text

        If sOperation = "&Stop" Then
            If MessageBox.Show("Do you wish to continue BackMarking ?", _
                               "BackMarking Paused", _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.None) = DialogResult.Yes Then

                Exit Sub

            End If
            ' Only flags the running search to finish; BackMarking returns at its next column
            ' check.
            blnFinishBackMarking = True
            blnRestart = False
            logWrite("BackMarking stopped...", 1)
            cmdStart.Text = "Re&start"
            Exit Sub
        ElseIf sOperation = "Re&start" Then

            If MessageBox.Show("Are you sure you want to run BackMarking again?", "BackMarking", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button1) = DialogResult.No Then

                Exit Sub
            End If
        End If

        cmdStart.Text = "&Stop"
        ' A stopped search may still be paused in Delay. It returns here first, and the click that
        ' started it runs the new search.
        blnRestart = True
        ' A click arriving while an outer search is still on the call stack only sets blnRestart;
        ' the outer loop below then runs the new search once BackMarking returns.
        If blnSearching Then Exit Sub
        blnSearching = True
        Do While blnRestart
            blnRestart = False
            cmdStart.Text = "&Stop"
            InitSimulation()
            BackMarking()
        Loop
        blnSearching = False
    End Sub

    ''' <summary>
    ''' Squares are 50 pixels and offset one square so row r, column c starts at (c*50, r*50),
    ''' leaving room for letters above and numbers on the left; a separate column 10 pixels to the
    ''' right shows each row's low unit, starting at 1.
    ''' </summary>
    Public Sub gDrawBoard()

        Dim intCol As Int32
        Dim intRow As Int32

        Dim pColPen As New Pen(Black, 2)
        Dim boardFont As New System.Drawing.Font("Arial", 20, FontStyle.Bold)
        Dim unitFont As New System.Drawing.Font("Arial", 15, FontStyle.Bold)
        Dim GraySquareBrush As New SolidBrush(Gray)
        Dim WhiteSquareBrush As New SolidBrush(White)
        Dim BlackTextBrush As New SolidBrush(Black)

        picBoard.Image = bmpBoard
        Dim oGraph As Graphics = Graphics.FromImage(bmpBoard)

        For intRow = 1 To Data.Rows
            For intCol = 1 To Data.Cols
                If (intRow + intCol) Mod 2 = 0 Then
                    oGraph.FillRectangle(GraySquareBrush, intCol * 50, intRow * 50, 50, 50)
                Else
                    oGraph.FillRectangle(WhiteSquareBrush, intCol * 50, intRow * 50, 50, 50)
                End If
                oGraph.DrawString(Chr(64 + intCol), boardFont, BlackTextBrush, intCol * 52, 8)
            Next intCol

            oGraph.DrawString(intRow, boardFont, BlackTextBrush, 8, intRow * 52)

            ' The low-unit column shades gray on odd rows and white on even ones, alternating
            ' independently of the board squares.
            If intRow Mod 2 = 0 Then
                oGraph.FillRectangle(WhiteSquareBrush, (Data.Cols + 1) * 50 + 10, intRow * 50, 50, 50)
            Else
                oGraph.FillRectangle(GraySquareBrush, (Data.Cols + 1) * 50 + 10, intRow * 50, 50, 50)
            End If
            oGraph.DrawString("1", boardFont, BlackTextBrush, (Data.Cols + 1) * 50 + 20, intRow * 50 + 10)
        Next intRow

        oGraph.DrawRectangle(pColPen, 50, 50, Data.Cols * 50, Data.Rows * 50)
        oGraph.DrawRectangle(pColPen, (Data.Cols + 1) * 50 + 10, 50, 50, Data.Rows * 50)

        oGraph.DrawString("Low", unitFont, BlackTextBrush, (Data.Cols + 1) * 50 + 12, 4)
        oGraph.DrawString("Unit", unitFont, BlackTextBrush, (Data.Cols + 1) * 50 + 12, 26)
        oGraph.Dispose()
        pColPen.Dispose()
        boardFont.Dispose()
        unitFont.Dispose()
        GraySquareBrush.Dispose()
        WhiteSquareBrush.Dispose()
        BlackTextBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Repaints one low-unit cell with its background and the new value; called whenever
    ''' BackTrackTo changes a low unit.
    ''' </summary>
    Public Sub gDrawLowUnit(ByVal pRow As Int32, ByVal pValue As Int32)

        Dim boardFont As New System.Drawing.Font("Arial", 20, FontStyle.Bold)
        Dim GraySquareBrush As New SolidBrush(Gray)
        Dim WhiteSquareBrush As New SolidBrush(White)
        Dim BlackTextBrush As New SolidBrush(Black)
        picBoard.Image = bmpBoard
        Dim oGraph As Graphics = Graphics.FromImage(bmpBoard)

        If pRow Mod 2 = 0 Then
            oGraph.FillRectangle(WhiteSquareBrush, (Data.Cols + 1) * 50 + 10, pRow * 50, 50, 50)
        Else
            oGraph.FillRectangle(GraySquareBrush, (Data.Cols + 1) * 50 + 10, pRow * 50, 50, 50)
        End If

        oGraph.DrawString(pValue, boardFont, BlackTextBrush, (Data.Cols + 1) * 50 + 20, pRow * 50 + 10)
        oGraph.Dispose()
        boardFont.Dispose()
        GraySquareBrush.Dispose()
        WhiteSquareBrush.Dispose()
        BlackTextBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Erases the whole pointer strip left of the board before drawing the red dot, so only the
    ''' current row stays marked.
    ''' </summary>
    Public Sub gFocusActualRow(ByVal pRow As Int32)
        Dim BackGroundBrush As New SolidBrush(Me.picBoard.BackColor)
        Dim FocusBrush As New SolidBrush(Red)
        picBoard.Image = bmpBoard
        Dim oGraph As Graphics = Graphics.FromImage(bmpBoard)

        'Clear selected row pointer
        oGraph.FillRectangle(BackGroundBrush, 30, 50, 15, Data.Rows * 50 + 15)

        'Focus selected row pointer
        oGraph.FillEllipse(FocusBrush, 30, pRow * 50 + 15, 15, 15)
        oGraph.Dispose()
        BackGroundBrush.Dispose()
        FocusBrush.Dispose()
    End Sub

    ' Draws a queen in board picture box
    ' on the received square
    Public Sub gDrawQueen(ByVal pRow As Int32, _
                          ByVal pCol As Int32, _
                          ByVal pColor As System.Drawing.Color)

        Dim QueenBackGroundBrush As New SolidBrush(pColor)
        ' (col+1)*50-25 is the center of the square; for column 3 that is 175, inside the square
        ' from 150 to 200, and the 11 points draw a crown around it.
        Dim intX As Int32 = (pCol + 1) * 50 - 25
        Dim intY As Int32 = (pRow + 1) * 50 - 25

        gClearSquare(pRow, pCol)
        Dim arrPoints(10) As System.Drawing.Point
        arrPoints(0) = New System.Drawing.Point(intX - 18, intY + 20)
        arrPoints(1) = New System.Drawing.Point(intX - 16, intY - 12)
        arrPoints(2) = New System.Drawing.Point(intX - 12, intY + 10)
        arrPoints(3) = New System.Drawing.Point(intX - 8, intY - 16)
        arrPoints(4) = New System.Drawing.Point(intX - 6, intY + 10)
        arrPoints(5) = New System.Drawing.Point(intX, intY - 20)
        arrPoints(6) = New System.Drawing.Point(intX + 6, intY + 10)
        arrPoints(7) = New System.Drawing.Point(intX + 8, intY - 16)
        arrPoints(8) = New System.Drawing.Point(intX + 12, intY + 10)
        arrPoints(9) = New System.Drawing.Point(intX + 16, intY - 12)
        arrPoints(10) = New System.Drawing.Point(intX + 18, intY + 20)

        picBoard.Image = bmpBoard
        Dim oGraph As Graphics = Graphics.FromImage(bmpBoard)

        oGraph.FillPolygon(QueenBackGroundBrush, arrPoints)
        oGraph.Dispose()
        QueenBackGroundBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Draws an overlay without clearing: 1 is a translucent blue fill for a square being tested, 2
    ''' an X for a square skipped by its mark, 3 a triangle on an earlier queen not rechecked; other
    ''' values draw nothing.
    ''' </summary>
    Public Sub gFocusSquare(ByVal pRow As Int32, ByVal pCol As Int32, ByVal pFocusType As Byte)

        picBoard.Image = bmpBoard
        Dim FocusBackgroundBrush As Brush
        Dim oGraph As Graphics = Graphics.FromImage(bmpBoard)
        Dim SquarePen As Pen

        Select Case pFocusType
            Case 1 ' Check square
                FocusBackgroundBrush = New SolidBrush(System.Drawing.Color.FromArgb(100, System.Drawing.Color.Blue))
                oGraph.FillRectangle(FocusBackgroundBrush, pCol * 50 + 2, pRow * 50 + 2, 46, 46)
                FocusBackgroundBrush.Dispose()
            Case 2 ' Square skipped by its mark, X with varying colors
                SquarePen = New Pen(System.Drawing.Color.FromArgb(50, intRColorPruned, intGColorPruned, 0), 5)
                oGraph.DrawLine(SquarePen, pCol * 50 + 2, pRow * 50 + 2, pCol * 50 + 44, pRow * 50 + 44)
                oGraph.DrawLine(SquarePen, pCol * 50 + 2, pRow * 50 + 44, pCol * 50 + 44, pRow * 50 + 2)
                SquarePen.Dispose()
            Case 3 ' Past queen not checked again, triangle with varying colors
                SquarePen = New Pen(System.Drawing.Color.FromArgb(50, intRColorPruned, intGColorPruned, 0), 5)
                oGraph.DrawLine(SquarePen, pCol * 50 + 2, pRow * 50 + 44, pCol * 50 + 22, pRow * 50 + 2)
                oGraph.DrawLine(SquarePen, pCol * 50 + 22, pRow * 50 + 2, pCol * 50 + 44, pRow * 50 + 44)
                oGraph.DrawLine(SquarePen, pCol * 50 + 2, pRow * 50 + 44, pCol * 50 + 44, pRow * 50 + 44)
                SquarePen.Dispose()
        End Select
        oGraph.Dispose()
    End Sub

    Public Sub gDrawText(ByVal pText As String, ByVal pRow As Int32, ByVal pCol As Int32, ByVal pColor As System.Drawing.Color)
        Dim TextBrush As New SolidBrush(pColor)
        Dim TextFont As New System.Drawing.Font("Arial", 30, FontStyle.Bold)
        ' (col+1)*50-44 equals col*50+6, placing the culprit number near the left edge of its
        ' square.
        Dim intX As Int32 = (pCol + 1) * 50 - 44
        Dim intY As Int32 = pRow * 50 + 2

        gClearSquare(pRow, pCol)

        picBoard.Image = bmpBoard
        Dim oGraph As Graphics = Graphics.FromImage(bmpBoard)

        oGraph.DrawString(pText, TextFont, TextBrush, intX, intY)
        oGraph.Dispose()
        TextFont.Dispose()
        TextBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the square's interior 2 pixels in with the parity color gDrawBoard used, erasing
    ''' earlier overlays.
    ''' </summary>
    Public Sub gClearSquare(ByVal pRow As Int32, ByVal pCol As Int32)
        Dim BackgroundBrush As Brush
        picBoard.Image = bmpBoard
        Dim oGraph As Graphics = Graphics.FromImage(bmpBoard)

        If (pRow + pCol) Mod 2 = 0 Then
            BackgroundBrush = New SolidBrush(Gray)
            oGraph.FillRectangle(BackgroundBrush, pCol * 50 + 2, pRow * 50 + 2, 46, 46)
        Else
            BackgroundBrush = New SolidBrush(White)
            oGraph.FillRectangle(BackgroundBrush, pCol * 50 + 2, pRow * 50 + 2, 46, 46)
        End If
        oGraph.Dispose()
        BackgroundBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes the form and board from the grid at 51 pixels per square, leaving room for the
    ''' low-unit column; with 8 columns the panel is 10*51+5 = 515 wide, enough for that column's
    ''' right edge at 9*50+10+50 = 510.
    ''' </summary>
    Public Sub gInitForm()
        Me.Width = (Data.Cols + 2) * 51 + 20 + panData.Width
        Me.Height = 35 + (Data.Rows + 1) * 51 + 2

        panBoard.Width = (Data.Cols + 2) * 51 + 5
        panBoard.Height = 35 + (Data.Rows + 1) * 51
        picBoard.Size = panBoard.Size
        bmpBoard = New Bitmap(picBoard.Width, picBoard.Height)
    End Sub

    ''' <summary>
    ''' Level 1 writes the line as is, level 2 indents it by five spaces; only these two levels are
    ''' formatted.
    ''' </summary>
    Public Sub logWrite(ByVal pText As String, ByVal pLevel As Byte)
        Dim sMessage As String
        Select Case pLevel
            Case 1
                sMessage = pText & vbCrLf
            Case 2
                sMessage = "     " & pText & vbCrLf
        End Select
        txtLog.AppendText(sMessage)
    End Sub

    Private Sub nudSpeed_ValueChanged(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles nudSpeed.ValueChanged
        ' Higher settings mean shorter pauses, from 4000 ms at 1 down to none at 10; values
        ' outside 1 to 10 leave the delay unchanged.
        Select Case nudSpeed.Value
            Case 1
                intDelay = 4000
            Case 2
                intDelay = 3000
            Case 3
                intDelay = 2000
            Case 4
                intDelay = 1000
            Case 5
                intDelay = 750
            Case 6
                intDelay = 500
            Case 7
                intDelay = 250
            Case 8
                intDelay = 100
            Case 9
                intDelay = 25
            Case 10
                intDelay = 0
        End Select
    End Sub

    Private Sub cmdSymbols_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles cmdSymbols.Click


        ' Shown modally, so the form waits until it closes.
        objfrmSymbols = New frmSymbols
        objfrmSymbols.ShowDialog()

    End Sub

End Class
