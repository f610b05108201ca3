#Region "Imports"

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports UltraID3Lib

#End Region

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

    Private Sub DupeSearch()

        panelProgress.Show()

        ProgressBar1.Value = 0

        Dim bStoredOff As Boolean
        Dim bStoredOnn As Boolean

        ' A running search is stopped first so the scan sees all records. The two search flags are
        ' saved around the stop handler and put back, so the mode asked for in this scan survives
        ' it.
        If menuStopSearch.Visible Then
            lblMessage.Text = "Retrieving All Records..."
            lbl2.Text = ""
            panelProgress.Refresh()
            bStoredOff = bDupSearch
            bStoredOnn = bDDupSearch
            menuStopSearch_Click(Nothing, Nothing)
            bDupSearch = bStoredOff
            bDDupSearch = bStoredOnn
        End If

        ' Matches the last value X takes in the loop below.
        ProgressBar1.Maximum = ugTitles.Rows.Count - 2

        ' sort by artist, title
        lblMessage.Text = "Sorting List..."
        lbl2.Text = ""
        panelProgress.Refresh()
        ' Only neighbouring rows are compared, so this sort must run before the scan to put equal
        ' artist and title pairs next to each other.
        cmSortATD_Click(Nothing, Nothing)

        Application.DoEvents()

        lblMessage.Text = "Scanning List..."
        lblMessage.Refresh()

        ' Starting at 1 and ending at Count - 2 keeps X - 1 and X + 1 in range. The first and last
        ' rows are never compared and keep whatever VisFlag they already had.
        For X = 1 To ugTitles.Rows.Count - 2

            ' ------------------
            ' exact dupe search
            If bDupSearch Then

                ' A row is flagged when it matches either neighbour. For rows 0 to 2 holding A/B,
                ' A/B, C/D, row 1 matches row 0 and is set True.
                If Not ((ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X - 1).Cells("Artist").Value And _
                    ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X - 1).Cells("Title").Value) Or _
                    (ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X + 1).Cells("Artist").Value And _
                    ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X + 1).Cells("Title").Value)) Then
                    ugTitles.Rows(X).Cells("VisFlag").Value = False
                Else
                    ugTitles.Rows(X).Cells("VisFlag").Value = True
                End If

                ' -----------------------
                ' disc id+artist+title search
            Else

                ' Same test, but the first two characters of DiscID must also agree, so "SC101"
                ' and "SC202" share a prefix while "SC101" and "SK101" do not.
                If Not ((ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X - 1).Cells("Artist").Value And _
                    ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X - 1).Cells("Title").Value And _
                    Mid(CStr(ugTitles.Rows(X).Cells("DiscID").Value), 1, 2) = Mid(CStr(ugTitles.Rows(X - 1).Cells("DiscID").Value), 1, 2)) _
                    Or _
                    (ugTitles.Rows(X).Cells("Artist").Value = ugTitles.Rows(X + 1).Cells("Artist").Value And _
                    ugTitles.Rows(X).Cells("Title").Value = ugTitles.Rows(X + 1).Cells("Title").Value And _
                    Mid(CStr(ugTitles.Rows(X).Cells("DiscID").Value), 1, 2) = Mid(CStr(ugTitles.Rows(X + 1).Cells("DiscID").Value), 1, 2))) _
                    Then
                    ugTitles.Rows(X).Cells("VisFlag").Value = False
                Else
                    ugTitles.Rows(X).Cells("VisFlag").Value = True
                End If

            End If

            ' ------------------------------------------------

            ProgressBar1.Value = CInt(X)

            ' Lets pending UI events run, so Cancelled can change while the scan is in progress.
            Application.DoEvents()

            ' On cancel, rows after X keep their earlier VisFlag values when ShowData runs.
            If Cancelled = True Then Exit For

            ' force update
            ugTitles.Rows(CInt(X)).Update()

        Next X

        lblMessage.Text = "Loading Results..."
        lblMessage.Refresh()

        ShowData()
        panelProgress.Hide()

    End Sub

    Private Sub RepeatCommand(ByVal sender As Object, ByVal e As System.EventArgs)

        ' A LastCommand equal to AppendText is treated as no previous command.
        If LastCommand = FPTs.AppendText Then
            MsgBox("No previous command to repeat", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If

        Select Case LastCommand

            Case FPTs.AppendText : cmAppend_Click(sender, e)
            Case FPTs.ChangeArtist : cmChangeArtist_Click(sender, e)
            Case FPTs.ChangeDiscID_1Dash : cmChangeDiscIDLeft1_Click(sender, e)
            Case FPTs.ChangeDiscID_2Dash : cmChangeDiscIDLeft2_Click(sender, e)
            Case FPTs.ChangeDiscID_Entire : cmChangeDiscIDEntire_Click(sender, e)
            Case FPTs.ChangeTitle : cmChangeTitle_Click(sender, e)
            Case FPTs.CommaAAddToArtist : cmCommaAAddToArtist_Click(sender, e)
            Case FPTs.CommaAAddToTitle : cmCommaAAddToTitle_Click(sender, e)
            Case FPTs.CommaADeleteFromArtist : cmCommaARemoveFromArtist_Click(sender, e)
            Case FPTs.CommaADeleteFromTitle : cmCommaARemoveFromTitle_Click(sender, e)
            Case FPTs.CommaFlipArtistReverse : cmCommaFlipArtistReverse_Click(sender, e)
            Case FPTs.CommaFlipArtistStraight : cmCommaFlipArtistToStraight_Click(sender, e)
            Case FPTs.CommaTheAddToArtist : cmCommaTheAddToArtist_Click(sender, e)
            Case FPTs.CommaTheAddToTitle : cmCommaTheAddToTitle_Click(sender, e)
            Case FPTs.CommaTheDeleteFromArtist : cmCommaTheRemoveFromArtist_Click(sender, e)
            Case FPTs.CommaTheDeleteFromTitle : cmCommaTheRemoveFromTitle_Click(sender, e)
            Case FPTs.CommitCPChanges : cmCommitCP_Click(sender, e)
            ' Convert and Export both run the same handler.
            Case FPTs.Convert : cmExportConvert_Click(sender, e)
            Case FPTs.Copy : cmCopyFiles_Click(sender, e)
            Case FPTs.CorrectSingleDigitTracks : cmCorrectSingleDigitTracks_Click(sender, e)
            Case FPTs.Delete : cmDelete_Click(sender, e)
            Case FPTs.Edit : cmEdit_Click(sender, e)
            Case FPTs.Export : cmExportConvert_Click(sender, e)
            Case FPTs.FolderNameExtract : cmFolderNameExtract_Click(sender, e)
            Case FPTs.ForceALLCAPSArtist : cmForceALLCAPSArtist_Click(sender, e)
            Case FPTs.ForceALLCAPSTitle : cmForceALLCAPSTitle_Click(sender, e)
            Case FPTs.ForceCapsArtist : cmForceCapsArtist_Click(sender, e)
            Case FPTs.ForceCapsBoth : cmForceCapsBoth_Click(sender, e)
            Case FPTs.ForceCapsTitle : cmForceCapsTitle_Click(sender, e)
            Case FPTs.Move : cmMoveFiles_Click(sender, e)
            Case FPTs.Play : cmPlay_Click(sender, e)
            Case FPTs.Replace : cmReplace_Click(sender, e)
            Case FPTs.ShiftLeft : cmShiftLeft_Click(sender, e)
            Case FPTs.ShiftRight : cmShiftRight_Click(sender, e)
            Case FPTs.SplitField : cmSplit_Click(sender, e)
            Case FPTs.SwapAD : cmSwapDA_Click(sender, e)
            Case FPTs.SwapAT : cmSwapAT_Click(sender, e)
            Case FPTs.SwapTD : cmSwapDT_Click(sender, e)
            Case FPTs.Trim : cmTrim_Click(sender, e)

            ' Any command not listed above cannot be repeated.
            Case Else
                MsgBox("Command not supported in repeat function", MsgBoxStyle.Exclamation, "Error")
                Exit Sub

        End Select

    End Sub

End Class
