' Downloads a web page over HTTP with browser-like request headers and returns its body as text. A
' request is built with a default WebProxy, and the response is read line by line as UTF-8 and
' joined with CRLF. On any exception the exception message is returned in place of page content,
' so the caller gets a String either way.
Imports System.Net
Imports System.IO
Imports System.Text

Public Class HttpPageCodeV11

    Public Function Code(ByVal PageWeb As String)
        Try
            Dim proxyWeb As New WebProxy()
            ' The WebRequest from Create is assigned to an HttpWebRequest variable, so a URI
            ' scheme that yields another request type throws here and ends in the Catch.
            Dim PaginaWeb As HttpWebRequest = WebRequest.Create(PageWeb)
            PaginaWeb.Proxy = proxyWeb
            PaginaWeb.KeepAlive = True
            PaginaWeb.UserAgent = "Mozilla/5.0 (Windows; U; Windows NT 6.0; es-ES; rv:1.9.1.2) Gecko/20090729 Firefox/3.5.2 (.NET CLR 3.5.30729)"
            PaginaWeb.Accept = "text/html,application/xhtml+xml,application/xml;q=0.9,*/*;q=0.8"
            PaginaWeb.ContentType = "text/html; charset=UTF-8"
            PaginaWeb.Headers.Set(HttpRequestHeader.AcceptLanguage, "es-es,es;q=0.8,en-us;q=0.5,en;q=0.3")
            PaginaWeb.Headers.Set(HttpRequestHeader.KeepAlive, "300")

            Dim Codigo As New StringBuilder("")
            Using Respuesta As WebResponse = PaginaWeb.GetResponse
                Using reader As New StreamReader(Respuesta.GetResponseStream, Encoding.UTF8)

                    Dim linea As String = ""
                    Do
                        linea = reader.ReadLine
                        If Not linea Is Nothing Then
                            ' Each line, the last one included, gets CRLF appended whatever the
                            ' original line ending was, so "a\nb" comes back as "a\r\nb\r\n".
                            Codigo.Append(linea + vbCrLf)
                        End If
                    Loop While Not linea Is Nothing
                    reader.Close()
                End Using
            End Using
            Return Codigo.ToString()
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

End Class
