Imports System.Xml
''' <summary>
''' Keeps one XML file in memory under a "Root" element and edits two-level entries beneath it, as
''' Root/ChildNode/App. AddAppNode finds or creates each level through GetNode and sets the text.
''' GetNodeXml only reads. The two delete methods remove a node. Each change writes the whole
''' document back to the path given to the constructor, and failures come back as False or "Errr".
''' </summary>
Public Class Clsxml

    ''' <summary>
    ''' Shared by every method, so an edit made in one call is seen by later reads on the same
    ''' instance.
    ''' </summary>
    Private mXmlDoc As New XmlDocument
    Private XmlFile As String

    ''' <summary>
    ''' Load errors are ignored, and the document then stays empty.
    ''' </summary>
    Sub New(ByVal File As String)
        On Error Resume Next
        XmlFile = File
        mXmlDoc.Load(XmlFile)
    End Sub

    '修改数据
    Public Function AddAppNode(ByVal ChildNode As String, ByVal App As String, ByVal AppStr As String) As Boolean
        Try
            Dim CNode, ANode As Object
            Dim Xstr() As String
            Dim AttStr() As String
            Dim i As Integer
            CNode = GetNode(mXmlDoc, "Root")
            ' ChildNode has the form "Name|attr:value|…". "Book|id:3" finds or creates Book under
            ' Root and sets id="3" on it. The attributes do not help pick the node, so they go on
            ' the first Book found.
            Xstr = Split(ChildNode, "|")
            ANode = GetNode(CNode, Xstr(0))
            For i = 1 To UBound(Xstr)
                AttStr = Split(Xstr(i), ":")
                ' An item without ":" throws and makes the call return False.
                ANode.SetAttribute(AttStr(0), AttStr(1))
            Next
            ' Setting InnerText replaces whatever the App element held before.
            CNode = GetNode(ANode, App)
            CNode.InnerText = AppStr
            mXmlDoc.Save(XmlFile)
            AddAppNode = True
        Catch
            AddAppNode = False
        End Try
    End Function

    ''' <summary>
    ''' Find-or-create: returns the first matching child, or appends a new empty element, so
    ''' repeated calls do not duplicate nodes.
    ''' </summary>
    Private Function GetNode(ByVal CNode As Object, ByVal NodeName As String)
        Dim FoundNode As XmlNode, CXmlNode As XmlElement
        ' NodeName is used as an XPath expression relative to CNode.
        FoundNode = CNode.SelectSingleNode(NodeName)
        If FoundNode Is Nothing Then
            CXmlNode = mXmlDoc.CreateElement(NodeName)
            CNode.AppendChild(CXmlNode)
            Return CXmlNode
        Else
            Return FoundNode
        End If
    End Function


    '读取数据

    Public Function GetNodeXml(ByVal ChildNode As String, ByVal App As String) As String
        Try
            Dim xn As Xml.XmlNode = mXmlDoc.SelectSingleNode("Root")
            Dim xn1 As Xml.XmlNode = xn.SelectSingleNode(ChildNode)
            Dim xn2 As Xml.XmlNode = xn1.SelectSingleNode(App)
            GetNodeXml = xn2.InnerText
        Catch ex As Exception
            GetNodeXml = "Errr"
        End Try
    End Function

    ''' <summary>
    ''' Returns False if the node is missing.
    ''' </summary>
    Public Function DelNodeXml(ByVal ChildNode As String) As Boolean
        Try
            Dim xn As Xml.XmlNode = mXmlDoc.SelectSingleNode("Root")
            Dim child As Xml.XmlNode = xn.SelectSingleNode(ChildNode)
            xn.RemoveChild(child)
            mXmlDoc.Save(XmlFile)
            DelNodeXml = True
        Catch ex As Exception
            DelNodeXml = False
        End Try
    End Function

    Public Function DelAppXml(ByVal ChildNode As String, ByVal App As String) As Boolean
        Try
            Dim xn As Xml.XmlNode = mXmlDoc.SelectSingleNode("Root")
            Dim parent As Xml.XmlNode = xn.SelectSingleNode(ChildNode)
            Dim child As Xml.XmlNode = parent.SelectSingleNode(App)
            ' Only App is removed, so its ChildNode parent stays even when it is left empty.
            parent.RemoveChild(child)
            mXmlDoc.Save(XmlFile)
            DelAppXml = True
        Catch ex As Exception
            DelAppXml = False
        End Try
    End Function

End Class
