Imports Shell32
Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Net.Mail
Imports GARRONO.ShellFileOperation
Imports AxSHDocVw

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form


End Class
