' Wraps HttpWebRequest to send one HTTP request built from the instance's properties and return
' the response body as a string. Callers set EndPoint, Method, ContentType, PostData and Headers
' through a constructor or the properties, then call MakeRequest, optionally passing a suffix for
' EndPoint. A failure while writing the body, or any status other than 200, surfaces as an
' ApplicationException.
Imports System.IO
Imports System.Net
Imports System.Text

Public Class RestClient
    Public Property EndPoint() As String
    Public Property ContentType() As String
    Public Property PostData() As String
    Public Property Method() As HttpVerb
    Public Property Headers() As Dictionary(Of String, String)

    ''' <summary>
    ''' Only this constructor fills every property. The others leave the properties they don't take
    ''' at Nothing or at the enum's default value. MakeRequest copes with a Nothing Headers through
    ''' its check.
    ''' </summary>
    Public Sub New()
        EndPoint = ""
        Method = HttpVerb._GET
        ContentType = "application/json"
        PostData = ""
        Headers = New Dictionary(Of String, String)()
    End Sub

    Public Sub New(ByVal myendpoint As String)
        EndPoint = myendpoint
    End Sub

    Public Sub New(ByVal myendpoint As String, ByVal mymethod As HttpVerb)
        EndPoint = myendpoint
        Method = mymethod
    End Sub

    Public Sub New(ByVal myendpoint As String, ByVal mymethod As HttpVerb, ByVal mypostdata As String, ByVal mycontenttype As String, ByVal myheaders As Dictionary(Of String, String))
        EndPoint = myendpoint
        Method = mymethod
        ContentType = mycontenttype
        PostData = mypostdata
        Headers = myheaders
    End Sub

    Public Function MakeRequest() As String
        Return MakeRequest("")
    End Function

    Public Function MakeRequest(ByVal parameters As String) As String
        ' parameters is appended verbatim, with no separator or encoding, so a caller passing
        ' ?id=5 must supply the question mark itself.
        Dim request = DirectCast(WebRequest.Create(EndPoint + parameters), HttpWebRequest)

        ' A Method outside the four listed cases leaves request.Method at HttpWebRequest's default
        ' of GET.
        Select Case Method
            Case HttpVerb._GET
                request.Method = "GET"
            Case HttpVerb.POST
                request.Method = "POST"
            Case HttpVerb.DELETE
                request.Method = "DELETE"
            Case HttpVerb.PUT
                request.Method = "PUT"
        End Select

        ' ContentLength starts at 0 for requests without a body and is replaced below only when a
        ' body is written.
        request.ContentLength = 0
        request.ContentType = ContentType

        If Headers IsNot Nothing Then
            For Each header As String In Headers.Keys
                request.Headers.Add(header, Headers(header))
            Next
        End If

        ' A body is sent only for POST with non-empty PostData. PostData set on PUT or DELETE is
        ' not transmitted.
        If Not String.IsNullOrEmpty(PostData) And Method = HttpVerb.POST Then
            Dim encoding = New UTF8Encoding()
            Dim bytes() As Byte = encoding.GetBytes(PostData)
            ' ContentLength is the UTF-8 byte count, not the character count: PostData holding the
            ' single character é gives 2.
            request.ContentLength = bytes.Length
            Try
                Using writeStream = request.GetRequestStream()
                    writeStream.Write(bytes, 0, bytes.Length)
                End Using
            Catch ex As Exception
                ' The caught exception is replaced by an ApplicationException whose text carries
                ' only its message.
                Dim msg1 As String = String.Format("Request failes. {0}", ex.Message)
                Throw New ApplicationException(msg1)
            End Try
        End If

        Using response As HttpWebResponse = DirectCast(request.GetResponse, HttpWebResponse)
            Dim responseValue = String.Empty
            ' Any status other than 200 OK that reaches here, for example 201 or 204, is raised as
            ' an ApplicationException, so callers receive a body only for 200.
            If response.StatusCode <> HttpStatusCode.OK Then
                Dim msg2 As String = String.Format("Request failes. Receievd HTTP {0}", response.StatusCode)
                Throw New ApplicationException(msg2)
            End If
            ' grab the response
            Using responseStream = response.GetResponseStream()
                ' A null stream returns the empty string set above instead of throwing.
                If responseStream IsNot Nothing Then
                    Using reader = New StreamReader(responseStream)
                        responseValue = reader.ReadToEnd()
                    End Using
                End If
            End Using
            Return responseValue
        End Using
    End Function
End Class
