' Stand-in for the MSXML 6.0 interop assembly (Interop.MSXML2): the HTTP request and XML DOM members GoogleMap.vb calls.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Namespace MSXML2

    Public Interface XMLHTTP60
        Sub open(ByVal bstrMethod As String, ByVal bstrUrl As String, Optional ByVal varAsync As Object = False)
        Sub send(Optional ByVal varBody As Object = Nothing)
        ReadOnly Property responseText As String
    End Interface

    ''' <summary>A synchronous HTTP request through System.Net (which takes the proxy from the environment).</summary>
    Public Class XMLHTTP60Class
        Implements XMLHTTP60

        Private method As String
        Private url As String
        Private response As String = ""

        ''' <summary>
        ''' varAsync is ignored, and the request always runs synchronously inside send; the real
        ''' object returns from send at once when varAsync is True.
        ''' </summary>
        Public Sub open(ByVal bstrMethod As String, ByVal bstrUrl As String, Optional ByVal varAsync As Object = False) Implements XMLHTTP60.open
            method = bstrMethod
            url = bstrUrl
            response = ""
        End Sub

        ''' <summary>
        ''' varBody is ignored, so no request body is ever sent; the real object sends it, for
        ''' example with a POST.
        ''' </summary>
        Public Sub send(Optional ByVal varBody As Object = Nothing) Implements XMLHTTP60.send
            Dim req As WebRequest = WebRequest.Create(url)
            req.Method = method
            Dim resp As WebResponse
            Try
                resp = req.GetResponse()
            Catch ex As WebException When ex.Response IsNot Nothing
                ' An HTTP error status still has a body, as with the real object.
                resp = ex.Response
            End Try
            Using resp
                Using r As New StreamReader(resp.GetResponseStream(), Encoding.UTF8, True)
                    response = r.ReadToEnd()
                End Using
            End Using
        End Sub

        Public ReadOnly Property responseText As String Implements XMLHTTP60.responseText
            Get
                Return response
            End Get
        End Property
    End Class

    Public Interface IXMLDOMNode
        ReadOnly Property text As String
    End Interface

    Public Interface DOMDocument60
        Function loadXML(ByVal bstrXML As String) As Boolean
        Function selectSingleNode(ByVal queryString As String) As IXMLDOMNode
    End Interface

    Public Class DOMDocument60Class
        Implements DOMDocument60

        Private doc As New XmlDocument

        Public Function loadXML(ByVal bstrXML As String) As Boolean Implements DOMDocument60.loadXML
            doc = New XmlDocument
            Try
                doc.LoadXml(bstrXML)
                Return True
            Catch ex As XmlException
                ' A failed parse leaves an empty document, as the real object does.
                doc = New XmlDocument
                Return False
            End Try
        End Function

        Public Function selectSingleNode(ByVal queryString As String) As IXMLDOMNode Implements DOMDocument60.selectSingleNode
            Dim n As XmlNode = doc.SelectSingleNode(queryString)
            If n Is Nothing Then Return Nothing
            Return New Node(n)
        End Function

        Private Class Node
            Implements IXMLDOMNode
            Private ReadOnly n As XmlNode
            Public Sub New(ByVal n As XmlNode)
                Me.n = n
            End Sub
            Public ReadOnly Property text As String Implements IXMLDOMNode.text
                Get
                    Return n.InnerText
                End Get
            End Property
        End Class
    End Class

End Namespace
