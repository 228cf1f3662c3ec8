Imports System.IO
Imports System.Net

Namespace Brarora.FTP_CON

    ''' <summary>
    ''' The program's FTP client (updates and activation), on the framework's FtpWebRequest.
    ''' </summary>
    Public Class FTPclient
        ''' <summary>
        ''' Host, user name and password are kept as given and reused by every request GetRequest
        ''' builds.
        ''' </summary>
        Private strHost, strUser, strPassword As String

        Public Sub New(ByVal Hostname As String, ByVal Username As String, ByVal Password As String)
            strHost = Hostname : strUser = Username : strPassword = Password
        End Sub

        Private Function GetRequest(ByVal strRemote As String, ByVal strMethod As String) As FtpWebRequest
            Dim ftpRequest As FtpWebRequest = DirectCast(WebRequest.Create("ftp://" & strHost & strRemote), FtpWebRequest)
            ftpRequest.Credentials = New NetworkCredential(strUser, strPassword)
            ftpRequest.Method = strMethod
            ftpRequest.UseBinary = True
            ftpRequest.KeepAlive = False
            Return ftpRequest
        End Function

        'Downloads strRemote to strLocal; an existing file stays unless booOverwrite
        Public Function Download(ByVal strRemote As String, ByVal strLocal As String, ByVal booOverwrite As Boolean) As Boolean
            If File.Exists(strLocal) And Not booOverwrite Then Throw New ApplicationException("Target file already exists")
            ' The Using block disposes the local file, the remote stream and the response even
            ' when copying fails.
            Using ftpResponse = GetRequest(strRemote, WebRequestMethods.Ftp.DownloadFile).GetResponse, stmRemote = ftpResponse.GetResponseStream, fsLocal As New FileStream(strLocal, FileMode.Create)
                stmRemote.CopyTo(fsLocal)
            End Using
            ' Success always returns True; a failed transfer throws instead.
            Return True
        End Function

        Public Function FtpCreateDirectory(ByVal strRemotePath As String) As Boolean
            ' Getting the response is what sends the command; the empty block only closes it
            ' again.
            Using ftpResponse = GetRequest(strRemotePath, WebRequestMethods.Ftp.MakeDirectory).GetResponse
            End Using
            Return True
        End Function
    End Class

End Namespace
