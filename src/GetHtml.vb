Imports System
Imports System.IO
Imports System.Net


Public Class GetHtml
    Private _url As String
    Public Sub New(ByVal Url As String)
        _url = Url
    End Sub

    ''' <summary>
    ''' Prints lines to the console until the first blank line or the end of the stream. It returns
    ''' the line that stopped it: "" for a blank line, Nothing at the end.
    ''' </summary>
    Function GetWith_StreamReader() As String
        Using myWebClient As New WebClient()


            Dim myStream As Stream = myWebClient.OpenRead(_url)

            ' Closing the reader closes the response stream and its connection.
            Using sr As New StreamReader(myStream)
                Dim sizeFile As String = ""
                sizeFile = sr.ReadLine()
                Do While sizeFile IsNot Nothing AndAlso sizeFile.Length > 0
                    Console.WriteLine(sizeFile)
                    sizeFile = sr.ReadLine()
                Loop

                Return sizeFile
            End Using
        End Using
    End Function

End Class
