''' <summary>
''' Shows every entry of colBadFiles as one text line, then lets the user save that text to a file
''' or pick a folder. Picking a folder sets sMoveBadFilesPath and bMoveBadFiles and closes the form.
''' Load clears bMoveBadFiles first, so closing any other way leaves it False.
''' </summary>
Public Class frmBadFiles

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmBadFiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        S = ""
        Dim A As BadFile
        For Each A In colBadFiles
            ' Each entry becomes e.g. "a.txt   ERROR(msg)   FULLPATH(c:\a.txt)" plus a line break,
            ' so the text ends with a break.
            S = S & A.Name & "   ERROR(" & A.ErrorMessage & ")   FULLPATH(" & A.Path & ")" & vbCrLf
        Next
        bMoveBadFiles = False
        txtFiles.Text = S
        ' Lets the filled text box paint before the normal cursor returns.
        Windows.Forms.Application.DoEvents()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        '======================================================================
        '  save into bad files list
        '=======================================================================
        Dim strFileName As String
        Dim LineNum As Integer
        Dim DR As DialogResult

        DR = SaveFileDialog1.ShowDialog()
        ' Cancel or Abort exits before any file is created.
        If DR = DialogResult.Cancel Or DR = DialogResult.Abort Then Exit Sub


        strFileName = SaveFileDialog1.FileName

        '----start writing the text file----
        FileOpen(1, strFileName, OpenMode.Output, OpenAccess.Write)
        ' The trailing break from Load makes Lines end with an empty entry, so the file ends with
        ' a blank line.
        For LineNum = 0 To txtFiles.Lines.GetLength(0) - 1
            PrintLine(1, txtFiles.Lines(LineNum))
        Next
        FileClose(1)
    End Sub

    Private Sub cmdMoveFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveFiles.Click
        Dim D As DialogResult
        D = FolderBrowserDialog1.ShowDialog()
        ' Any result other than Cancel is taken as a chosen folder.
        If D = Windows.Forms.DialogResult.Cancel Then
            sMoveBadFilesPath = ""
            Exit Sub
        Else
            sMoveBadFilesPath = FolderBrowserDialog1.SelectedPath
            bMoveBadFiles = True
            Me.Close()
            Me.Dispose()
        End If
    End Sub

End Class
