' Three button handlers each test internet access by requesting a different public site and
' reporting the result in a message box. Each builds, sends and closes its own request, and they
' share no state.
Imports System.Net

Public Class Form3

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' GetResponse throws a WebException when the host can't be reached or the server
            ' answers with an error status, which lands in the catch below.
            Dim request As HttpWebRequest = WebRequest.Create("http://www.google.com")
            Dim response As HttpWebResponse = request.GetResponse()
            request.Abort()
            ' A success status other than OK, such as 204, shows no message at all.
            If response.StatusCode = HttpStatusCode.OK Then
                MsgBox("You are connected to the internet!")
            End If
            response.Close()

        Catch ex As WebException
            ' Both catch branches show the same message, so any failure reads as no connection.
            MsgBox("You are not connected to the internet!")
        Catch generalException As Exception
            MsgBox("You are not connected to the internet!")
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' Same check as Button1; only the target host differs.
            Dim request As HttpWebRequest = WebRequest.Create("http://www.microsoft.com")
            Dim response As HttpWebResponse = request.GetResponse()
            request.Abort()
            If response.StatusCode = HttpStatusCode.OK Then
                MsgBox("You are connected to the internet!")
            End If
            response.Close()

        Catch ex As WebException
            MsgBox("You are not connected to the internet!")
        Catch generalException As Exception
            MsgBox("You are not connected to the internet!")
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            ' Same check again, against a third host.
            Dim request As HttpWebRequest = WebRequest.Create("http://www.apple.com")
            Dim response As HttpWebResponse = request.GetResponse()
            request.Abort()
            If response.StatusCode = HttpStatusCode.OK Then
                MsgBox("You are connected to the internet!")
            End If
            response.Close()

        Catch ex As WebException
            MsgBox("You are not connected to the internet!")
        Catch generalException As Exception
            MsgBox("You are not connected to the internet!")
        End Try
    End Sub

End Class
