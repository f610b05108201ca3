Option Strict Off
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.IO
Imports GARRONO.modMain
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region "Bad Files"
    ''' <summary>
    ''' Moves every entry of colBadFiles into sMoveBadFilesPath, then removes grid rows whose file
    ''' no longer exists on disk, and finally reports how many moves succeeded. The grid pass runs
    ''' only after all moves, so rows of moved files and of any other missing file are dropped in
    ''' one sweep.
    ''' </summary>
    Friend Sub MoveBadFiles()

        Dim BF As BadFile
        Dim i As Integer
        Dim iMoved As Integer
        Dim ex As Exception

        ' Returns before showing the progress panel when no destination folder has been chosen.
        If sMoveBadFilesPath = "" Then Exit Sub

        lblMessage.Text = "Moving Files..."
        lbl2.Text = ""
        ' The bar is sized by the collection count, and its value follows iMoved in the loop
        ' below.
        ProgressBar1.Maximum = colBadFiles.Count
        ProgressBar1.Value = 0
        panelProgress.Show()
        iMoved = 0
        S = ""

        For Each BF In colBadFiles
            ' iMoved is raised before the attempt so the bar advances, and lowered again in the
            ' Catch, so afterwards it counts only the moves that did not throw.
            iMoved += 1
            ProgressBar1.Value = iMoved
            lbl2.Text = BF.Name
            ' Lets the label and bar repaint between moves.
            Application.DoEvents()
            Try
                ' The target keeps the file's own name inside the chosen folder. AllDialogs lets
                ' Windows show its own progress and overwrite prompts, and DoNothing makes a user
                ' cancel return without an exception.
                My.Computer.FileSystem.MoveFile(BF.Path, sMoveBadFilesPath & "\" & BF.Name, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            Catch ex
                iMoved -= 1
            End Try
        Next BF

        lblMessage.Text = "Scanning grid for removed files..."
        ' Walking from the last row to the first means a Delete only shifts rows already visited,
        ' so index i stays valid. With 5 rows, iRowCount is 4, i runs from 4 down to 0, and the
        ' bar shows 0 to 4 against a maximum of 5.
        Dim iRowCount As Integer = ugTitles.Rows.Count - 1
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = iRowCount + 1
        For i = iRowCount To 0 Step -1
            ProgressBar1.Value = iRowCount - i
            ProgressBar1.Refresh()
            ' The empty Then branch keeps rows whose FullPath still exists, so only rows pointing
            ' at missing files reach the Else.
            If IO.File.Exists(ugTitles.Rows(i).Cells("FullPath").Value) Then
            Else
                ' False suppresses the grid's delete confirmation prompt, so many rows can be
                ' removed without a dialog for each.
                ugTitles.Rows(i).Delete(False)
            End If
        Next

        panelProgress.Hide()

        ' Called only after all deletions, so it sees the pruned grid.
        Call DisplayTotals()

        MsgBox(iMoved.ToString & " files moved", MsgBoxStyle.Information, "Finished Moving")

    End Sub
#End Region

    ''' <summary>
    ''' Marks each grid row's VisFlag True when the row has a duplicate and False otherwise, then
    ''' hands over to ShowData. Duplicates are found by comparing each row only with its immediate
    ''' neighbours, so the method depends on the sort call placing matching rows next to each other.
    ''' bDupSearch chooses the key: artist and title, or, when it is False, artist, title and the
    ''' first two characters of DiscID.
    ''' </summary>
    Private Sub DupeSearch()

        Dim bDS As Boolean
        Dim bDDS As Boolean

        panelProgress.Show()
        ProgressBar1.Value = 0

        ' A visible stop button or a non-empty MediaSearchString means the grid holds a filtered
        ' result, so the search is stopped first and the scan covers all records.
        If menuStopSearch.Visible = True Or MediaSearchString <> "" Then
            lblMessage.Text = "Retrieving All Records..."
            lbl2.Text = ""
            panelProgress.Refresh()
            ' The duplicate-mode flags are saved before the stop handler and written back after
            ' it, so the mode chosen for this scan survives whatever that handler does to them.
            bDS = bDupSearch
            bDDS = bDDupSearch
            menuStopSearch_Click(Nothing, Nothing)
            bDupSearch = bDS
            bDDupSearch = bDDS
        End If

        ' The maximum is the last index because the bar is set to X, which ends at Count - 1.
        ProgressBar1.Maximum = Math.Max(0, ugTitles.Rows.Count - 1)

        lblMessage.Text = "Sorting List..."
        lbl2.Text = ""
        panelProgress.Refresh()
        cmSortATD_Click(Nothing, Nothing)
        Application.DoEvents()

        lblMessage.Text = "Scanning List..."
        lblMessage.Refresh()

        ' X is a form-level field, not a local, so its final value stays readable after the loop
        ' ends.
        For X = 0 To ugTitles.Rows.Count - 1
            If bDupSearch = True Then
                ' The first row has no predecessor and the last has no successor, so each compares
                ' only with its one neighbour, while a middle row is flagged if either neighbour
                ' matches. Example: rows A/B, A/B, C/D give True, True, False, because row 2
                ' matches row 1 and row 3 matches neither.
                Select Case X
                    Case 0
                        If ugTitles.Rows.Count = 1 OrElse Not (ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X + 1).Cells("Artist").Value _
                                And ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X + 1).Cells("Title").Value) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                    Case ugTitles.Rows.Count - 1
                        If Not (ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X - 1).Cells("Artist").Value _
                                And ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X - 1).Cells("Title").Value) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                    Case Else
                        If Not ((ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X - 1).Cells("Artist").Value _
                                And ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X - 1).Cells("Title").Value) _
                            Or (ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X + 1).Cells("Artist").Value _
                                And ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X + 1).Cells("Title").Value)) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                End Select
            Else
                Select Case X
                    Case 0
                        ' Mid(..., 1, 2) takes the first two characters of DiscID, so AB123 and
                        ' AB456 share a prefix while AB123 and AC123 do not, and in the second
                        ' case the rows are not duplicates even with equal artist and title.
                        If ugTitles.Rows.Count = 1 OrElse Not (ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X + 1).Cells("Artist").Value _
                                And ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X + 1).Cells("Title").Value _
                                    And (Mid(ugTitles.Rows(X).Cells("DiscID").Value, 1, 2) = _
                                        Mid(ugTitles.Rows(X + 1).Cells("DiscID").Value, 1, 2))) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                    Case ugTitles.Rows.Count - 1
                        If Not (ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X - 1).Cells("Artist").Value _
                                And ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X - 1).Cells("Title").Value _
                                    And (Mid(ugTitles.Rows(X).Cells("DiscID").Value, 1, 2) = _
                                        Mid(ugTitles.Rows(X - 1).Cells("DiscID").Value, 1, 2))) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                    Case Else
                        If Not ((ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X - 1).Cells("Artist").Value _
                                And ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X - 1).Cells("Title").Value _
                                  And (Mid(ugTitles.Rows(X).Cells("DiscID").Value, 1, 2) = _
                                        Mid(ugTitles.Rows(X - 1).Cells("DiscID").Value, 1, 2))) _
                            Or (ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X + 1).Cells("Artist").Value _
                                And ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X + 1).Cells("Title").Value _
                                    And (Mid(ugTitles.Rows(X).Cells("DiscID").Value, 1, 2) = _
                                        Mid(ugTitles.Rows(X + 1).Cells("DiscID").Value, 1, 2)))) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                End Select
            End If
            ' The bar tracks the row index directly, matching the maximum set before the loop.
            ProgressBar1.Value = X
            Application.DoEvents()
            ' If Cancelled is set while DoEvents runs, the loop ends before Update, so the current
            ' row's new VisFlag is not committed here and later rows keep their previous flags.
            If Cancelled = True Then Exit For
            ' Commits this row's VisFlag edit before the scan moves to the next row.
            ugTitles.Rows(X).Update()
        Next

        lblMessage.Text = "Loading Results..."
        lblMessage.Refresh()

        ' Runs after the loop whether it finished or was cancelled.
        Call ShowData()
        panelProgress.Hide()

    End Sub

    ''' <summary>
    ''' Re-runs the handler for the command stored in LastCommand and passes along this call's
    ''' sender and arguments. A LastCommand equal to FPTs.AppendText is treated as having nothing to
    ''' repeat, and any value without a Case gets a not-supported message.
    ''' </summary>
    Private Sub RepeatCommand(ByVal sender As Object, ByVal e As System.EventArgs)

        If LastCommand = FPTs.AppendText Then
            MsgBox("No previous command to repeat", MsgBoxStyle.Information, "Error")
        Else
            Select Case LastCommand
                Case FPTs.AppendText
                    cmAppend_Click(sender, e)
                Case FPTs.ChangeArtist
                    cmChangeArtist_Click(sender, e)
                Case FPTs.ChangeDiscID_1Dash
                    cmChangeDiscIDLeft1_Click(sender, e)
                Case FPTs.ChangeDiscID_2Dash
                    cmChangeDiscIDLeft2_Click(sender, e)
                Case FPTs.ChangeDiscID_Entire
                    cmChangeDiscIDEntire_Click(sender, e)
                Case FPTs.ChangeTitle
                    cmChangeTitle_Click(sender, e)
                Case FPTs.CommaAAddToArtist
                    cmCommaAAddToArtist_Click(sender, e)
                Case FPTs.CommaAAddToTitle
                    cmCommaAAddToTitle_Click(sender, e)
                Case FPTs.CommaADeleteFromArtist
                    cmCommaARemoveFromArtist_Click(sender, e)
                Case FPTs.CommaADeleteFromTitle
                    cmCommaARemoveFromTitle_Click(sender, e)
                Case FPTs.CommaFlipArtistReverse
                    cmCommaFlipArtistReverse_Click(sender, e)
                Case FPTs.CommaFlipArtistStraight
                    cmCommaFlipArtistToStraight_Click(sender, e)
                Case FPTs.CommaTheAddToArtist
                    cmCommaTheAddToArtist_Click(sender, e)
                Case FPTs.CommaTheAddToTitle
                    cmCommaTheAddToTitle_Click(sender, e)
                Case FPTs.CommaTheDeleteFromArtist
                    cmCommaTheRemoveFromArtist_Click(sender, e)
                Case FPTs.CommaTheDeleteFromTitle
                    cmCommaTheRemoveFromTitle_Click(sender, e)
                Case FPTs.CommitCPChanges
                    cmCommitCP_Click(sender, e)
                ' Convert and Export both route to the same export/convert handler.
                Case FPTs.Convert
                    cmExportConvert_Click(sender, e)
                Case FPTs.Copy
                    cmCopyFiles_Click(sender, e)
                Case FPTs.CorrectSingleDigitTracks
                    cmCorrectSingleDigitTracks_Click(sender, e)
                Case FPTs.Delete
                    cmDelete_Click(sender, e)
                Case FPTs.Edit
                    cmEdit_Click(sender, e)
                Case FPTs.Export
                    cmExportConvert_Click(sender, e)
                Case FPTs.FolderNameExtract
                    cmFolderNameExtract_Click(sender, e)
                Case FPTs.ForceALLCAPSArtist
                    cmForceALLCAPSArtist_Click(sender, e)
                Case FPTs.ForceALLCAPSTitle
                    cmForceALLCAPSTitle_Click(sender, e)
                Case FPTs.ForceCapsArtist
                    cmForceCapsArtist_Click(sender, e)
                Case FPTs.ForceCapsBoth
                    cmForceCapsBoth_Click(sender, e)
                Case FPTs.ForceCapsTitle
                    cmForceCapsTitle_Click(sender, e)
                Case FPTs.Move
                    cmMoveFiles_Click(sender, e)
                Case FPTs.Play
                    cmPlay_Click(sender, e)
                Case FPTs.Replace
                    cmReplace_Click(sender, e)
                Case FPTs.ShiftLeft
                    cmShiftLeft_Click(sender, e)
                Case FPTs.ShiftRight
                    cmShiftRight_Click(sender, e)
                Case FPTs.SplitField
                    cmSplit_Click(sender, e)
                ' The swap handler names order their letters differently from the FPTs values;
                ' each Case is paired exactly as written here.
                Case FPTs.SwapAD
                    cmSwapDA_Click(sender, e)
                Case FPTs.SwapAT
                    cmSwapAT_Click(sender, e)
                Case FPTs.SwapTD
                    cmSwapDT_Click(sender, e)
                Case FPTs.Trim
                    cmTrim_Click(sender, e)
                Case Else
                    MsgBox("Command not supported in repeat function", MsgBoxStyle.Exclamation, "Error")
            End Select
        End If

    End Sub

End Class
