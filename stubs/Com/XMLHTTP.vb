' Stand-in for the COM object Microsoft.XMLHTTP, which Mono on Linux lacks. Mono's CreateObject
' finds this class by its ProgId (case is ignored). Only what ClsGetWebCode.GetCodeIsXML calls is
' here: a real, synchronous HTTP request through System.Net.
<System.Runtime.InteropServices.ProgId("Microsoft.XMLHTTP")>
Public Class XMLHTTP

    Private Request As System.Net.HttpWebRequest
    Private Body() As Byte
    Private Charset As String

    Public Sub Open(ByVal Method As String, ByVal Url As String, Optional ByVal Async As Boolean = True)
        Request = CType(System.Net.WebRequest.Create(Url), System.Net.HttpWebRequest)
        Request.Method = Method
    End Sub

    ''' <summary>
    ''' Sends the request with an empty body and keeps the whole answer, an error page too; only a
    ''' server that does not answer throws.
    ''' </summary>
    Public Sub Send()
        If Request.Method <> "GET" And Request.Method <> "HEAD" Then Request.ContentLength = 0
        Dim Answer As System.Net.WebResponse
        Try
            Answer = Request.GetResponse()
        Catch ex As System.Net.WebException When ex.Response IsNot Nothing
            Answer = ex.Response
        End Try
        Using Response As System.Net.WebResponse = Answer
            Dim ContentType As String = Response.ContentType & ""
            If ContentType.ToLower.Contains("charset=") Then Charset = Split(ContentType.Substring(ContentType.ToLower.IndexOf("charset=") + 8), ";")(0)
            Using Stream As New IO.MemoryStream
                Response.GetResponseStream().CopyTo(Stream)
                Body = Stream.ToArray
            End Using
        End Using
    End Sub

    Public ReadOnly Property ResponseBody() As Byte()
        Get
            Return Body
        End Get
    End Property

    ''' <summary>
    ''' The body decoded by the response's charset, UTF-8 when it names none.
    ''' </summary>
    Public ReadOnly Property ResponseText() As String
        Get
            Dim Coding As System.Text.Encoding = System.Text.Encoding.UTF8
            If Charset <> "" Then
                Try
                    Coding = System.Text.Encoding.GetEncoding(Charset.Trim(""""c))
                Catch ex As ArgumentException
                End Try
            End If
            Return Coding.GetString(Body)
        End Get
    End Property

End Class
