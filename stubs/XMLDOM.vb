' Stand-in for the MSXML document (ProgId "Microsoft.XMLDOM"), compiled into GMaps only where the
' build is not on Windows: there is no COM here. It has only the members that GMaps.GeoCodeRev
' calls, and loads the URL with System.Xml, through the default web proxy.
<System.Runtime.InteropServices.ProgId("Microsoft.XMLDOM")>
Public Class XMLDOM
    Private Doc As New XmlDocument

    Public Property Async As Boolean = True
    Public Property resolveExternals As Boolean = True

    ' Like MSXML, a failed load gives False and leaves the document empty.
    Public Function Load(ByVal Url As String) As Boolean
        Try
            Doc = New XmlDocument With {.XmlResolver = If(resolveExternals, New XmlUrlResolver, Nothing)}
            Doc.Load(Url)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Nothing where no node matches.
    Public Function selectSingleNode(ByVal XPath As String) As XMLDOMNode
        Dim Node As XmlNode = Doc.SelectSingleNode(XPath)
        Return If(Node Is Nothing, Nothing, New XMLDOMNode With {.Text = Node.InnerText})
    End Function
End Class

Public Class XMLDOMNode
    Public Property Text As String
End Class
