Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each Friend WithEvents field below holds one object of the form. Friend makes it reachable
    ''' from any code in the same assembly, and WithEvents lets methods with a Handles clause
    ''' receive its events. Reassigning such a field detaches those handlers from the old object and
    ''' attaches them to the new one, so replacing a control at run time keeps its handlers.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' ugTitles is the only grid field declared on the form, so every grid event handler and layout
    ''' change goes through this one reference.
    ''' </summary>
    Friend WithEvents ugTitles As Infragistics.Win.UltraWinGrid.UltraGrid
    ''' <summary>
    ''' FolderBrowserDialog1 is a single instance kept for the life of the form, so the SelectedPath
    ''' from one showing is still set the next time it is shown.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' The ToolStripButton, ToolStripDropDownButton and ToolStripSeparator fields are ToolStripItem
    ''' types, not Control types. They have no window handle of their own and are laid out by
    ''' whatever strip owns them.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents menuOpenFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdActivate As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The ToolStripMenuItem fields that follow are the kind of item a drop-down button holds. Each
    ''' carries its own Checked state and Click event.
    ''' </summary>
    Friend WithEvents menuViewGrid As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents menuViewFileName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewDiscID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewFileType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewTitleFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuViewFullPath As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The font size entries are separate menu items rather than one list. Any handler serving them
    ''' must name every item in its Handles clause or test the sender.
    ''' </summary>
    Friend WithEvents FontSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFontSize12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFontSize8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFontSize7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuFontSize6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuFontSize10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuTools As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuViewCP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuGridDefaultSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuSearchFilter As System.Windows.Forms.ToolStripButton
    Friend WithEvents menuStopSearch As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' panelProgress is a plain Panel. The label, progress bar and cancel button declared after it
    ''' are ordinary controls that can be shown or hidden as a group through it.
    ''' </summary>
    Friend WithEvents panelProgress As System.Windows.Forms.Panel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    ''' <summary>
    ''' cmdCancelProgress raises Click only when the UI thread processes messages. A long loop
    ''' running on that thread must let messages through, or the click is not seen until the loop
    ''' ends.
    ''' </summary>
    Friend WithEvents cmdCancelProgress As System.Windows.Forms.Button
    ''' <summary>
    ''' ProgressBar1 throws ArgumentOutOfRangeException if Value is set below Minimum or above
    ''' Maximum. Any computed progress must be kept inside that range.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cmSort As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents cmSortAT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSortTA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSortD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSortATD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSortTAD As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' timerSortCheck is a Windows Forms Timer, so its Tick runs on the UI thread and may touch the
    ''' grid directly. It only fires while the message loop is running, and it does nothing until
    ''' Enabled is True.
    ''' </summary>
    Friend WithEvents timerSortCheck As System.Windows.Forms.Timer
    ''' <summary>
    ''' lblTotal, lblVisible and lblSelected are ToolStripStatusLabel items. Counts are shown by
    ''' setting their Text.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblTotal As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblVisible As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSelected As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents menuViewSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuMode As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents menuEditMode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuKJMode As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' cmPopUp is a ContextMenuStrip. Any of the menu items after it can hold further items in its
    ''' DropDownItems, which builds nested submenus.
    ''' </summary>
    Friend WithEvents cmPopUp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmChangeArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmChangeTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmChangeDiscID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSwapFields As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmCommitCP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmExportSep As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmExportConvert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmChangeDiscIDLeft1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmChangeDiscIDLeft2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmChangeDiscIDEntire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmShift As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSplit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmReplace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCopyFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMoveFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSwapAT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSwapDA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmSwapDT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmShiftLeft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmAppend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaFlipArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaThe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCorrectSingleDigitTracks As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmFolderNameExtract As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForceAutoCapitaliztionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForceALLCAPSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmTrim As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaFlipArtistToStraight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaFlipArtistReverse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaTheAddToArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaTheAddToTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaTheRemoveFromArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaTheRemoveFromTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaAAddToArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaAAddToTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaARemoveFromArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmCommaARemoveFromTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceCapsArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceCapsTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceCapsBoth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceALLCAPSArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceALLCAPSTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMP3IDTagsWrite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMoveField As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuOptions As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceLowerCaseArtist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmForceLowerCaseTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmMP3IDTagsRead As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' tlpSearch is a TableLayoutPanel, which places and sizes its child controls by row and column
    ''' instead of by fixed coordinates.
    ''' </summary>
    Friend WithEvents tlpSearch As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdDiscIDSearchOnly As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmdArtistSearchOnly As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ulSearch As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmdTitleSearchOnly As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ToolTip1 is one component that serves any number of controls. The text for each control is
    ''' registered on the ToolTip with SetToolTip rather than stored on the control.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuiCroons As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmShiftRight As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' MediaSearchString is initialised here, so it is not Nothing until some code assigns Nothing
    ''' to it.
    ''' </summary>
    Friend MediaSearchString As String = ""
    ''' <summary>
    ''' In VB.NET the As Long clause applies to both names, so X and Y are each 64-bit Long values
    ''' starting at 0.
    ''' </summary>
    Friend X, Y As Long

    ''' <summary>
    ''' No control field is declared As New, so each one is Nothing when the object is created. This
    ''' constructor's only step is InitializeComponent, so any code that uses those fields must run
    ''' after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' In the standard dispose pattern, disposing is True when called through Dispose and False
        ' from the finalizer. Managed components are released only in the first case, and the
        ' Nothing check covers a form that never created a container.
        If disposing AndAlso components IsNot Nothing Then
            ' Disposing the container disposes every component that was added to it, in a single
            ' call.
            components.Dispose()
        End If
        ' The base call runs whether disposing is True or False, so the Form always releases its
        ' window and child controls. Leaving it out would leave those resources to the finalizer.
        MyBase.Dispose(disposing)
    End Sub

End Class
