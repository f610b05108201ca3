#Region "Imports"

Imports System.XML.XPath
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Drawing.Color
Imports System.Data.OleDb

#End Region

Module modUtils

    Public Function DownloadFile(ByVal downloadUrl As String) As String
        Dim MyRequest As WebRequest = WebRequest.Create(downloadUrl)
        Dim MyResponse As WebResponse
        Try
            MyResponse = MyRequest.GetResponse
        Catch
            ' Any failure to get a response, including an HTTP error status, returns empty text,
            ' so callers cannot tell a failed request from an empty page.
            Return ""
        End Try
        ' Only GetResponse is guarded, so a failure while reading the body reaches the caller.
        ' Closing the reader closes the response.
        Using responseReader As StreamReader = New StreamReader(MyResponse.GetResponseStream)
            Return responseReader.ReadToEnd
        End Using
    End Function

    Friend Function FileExists(ByVal FileFullPath As String) As Boolean
        ' Blank or whitespace-only paths return False here rather than reaching FileInfo, which
        ' rejects an empty path.
        If Trim(FileFullPath) = "" Then Return False
        Dim MyFile As New FileInfo(FileFullPath)
        Return MyFile.Exists
    End Function

    ''' <summary>
    ''' Rename for the program's renames: Windows lets a file be renamed to its own name, Mono's
    ''' Rename throws "file already exists", so an unchanged name is left as it is.
    ''' </summary>
    Friend Sub Rename(ByVal OldPath As String, ByVal NewPath As String)
        If Path.GetFullPath(OldPath) <> Path.GetFullPath(NewPath) Then FileSystem.Rename(OldPath, NewPath)
    End Sub

    Public Sub SendMailOneAttachment(ByVal From As String, ByVal sendTo As String, ByVal Subject _
                                     As String, ByVal Body As String, Optional ByVal AttachmentFile _
                                     As String = "", Optional ByVal CC As String = "", Optional _
                                     ByVal BCC As String = "", Optional ByVal SMTPServer As String = "")

        Dim ex As Exception
        Try
            Dim objMail As New MailMessage
            With objMail
                .Subject = Subject
                .Body = Body
                .IsBodyHtml = False
            End With

        Catch ex
            Throw ex
        End Try
    End Sub
End Module
