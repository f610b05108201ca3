Option Strict On
Option Explicit On
Option Infer Off

Partial Public Class frmMAIN
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Rename for RenameCurrentFile: Windows lets a file be renamed to its own name, Mono's Rename
	''' throws "file exists", so an unchanged name is left as it is.
	''' </summary>
	Private Sub Rename(ByVal OldPath As String, ByVal NewPath As String)
		If IO.Path.GetFullPath(OldPath) <> IO.Path.GetFullPath(NewPath) Then FileSystem.Rename(OldPath, NewPath)
	End Sub

End Class
