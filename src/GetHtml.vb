' Opens the constructor's URL with WebClient and writes the response to the console line by line,
' stopping at the end of the stream or at the first empty line.
Imports System
Imports System.IO
Imports System.Net


Public Class GetHtml
    Private _url As String
    Public Sub New(ByVal Url As String)
        _url = Url
    End Sub

    Function GetWith_StreamReader() As String
        Using myWebClient As New WebClient()


            Dim myStream As Stream = myWebClient.OpenRead(_url)

            ' Closing the reader closes the response stream and its connection.
            Using sr As New StreamReader(myStream)
                Dim line As String = sr.ReadLine()
                Do While line IsNot Nothing AndAlso line.Length > 0
                    Console.WriteLine(line)
                    line = sr.ReadLine()
                Loop

                ' After the loop, line is either Nothing at the end of the stream or the empty
                ' string, so the caller gets one of those two values.
                Return line
            End Using
        End Using
    End Function

End Class
