' String helpers: unique names, file extensions, regex search and replace between two markers,
' repeated removal, XML-driven filtering, and HTML entity conversion. Most functions catch any
' exception and return "Errr", which callers test for. BadWordReplace reads rules from an XML file
' and applies them in turn through ReplaceStr and Extract.
Imports System.Text.RegularExpressions
Imports System.Xml

Public Class ClsFunction

    ''' <summary>
    ''' Concatenates date and time parts without zero padding, so a month of 3 adds "3" and the
    ''' length varies. It then appends a number from 10000 to 99999, since Int(90000 * Rnd()) gives
    ''' 0 to 89999.
    ''' </summary>
    Function FormatName() As String
        Dim num As Object
        Randomize()
        num = Int(90000 * Rnd()) + 10000
        FormatName = Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & num
    End Function

    ''' <summary>
    ''' 提取文件扩展名
    ''' </summary>
    ''' <param name="CompletePath">全文件名</param>
    Function ExtractionFileFormat(ByVal CompletePath As String) As String
        ' Takes the piece after the last dot: "a.tar.gz" gives "gz", and a name with no dot comes
        ' back whole.
        Dim FileArry As Object
        Try
            FileArry = Split(CompletePath, ".")
            ExtractionFileFormat = FileArry(UBound(FileArry))
        Catch ex As Exception
            ExtractionFileFormat = "Errr"
        End Try
    End Function

    Function MsgStrGetRece(ByVal MsgStr As String, ByVal TempStr1 As String, ByVal TempStr2 As String, ByVal TempStr As String) As String
        Try
            Dim MyRegex As Regex
            Dim MyMatch As Match
            ' The markers are inserted as regex text. The lookarounds keep them out of the match,
            ' (?is) ignores case and spans lines, and .*? stops at the nearest end marker.
            MyRegex = New Regex("(?is)(?<=" & TempStr1 & ").*?(?=" & TempStr2 & ")")
            MyMatch = MyRegex.Match(MsgStr)
            ' Each match plus its markers is replaced by TempStr: with markers "<b>" and "</b>",
            ' "1<b>x</b>2<b>y</b>" and TempStr "-" give "1-2-".
            While (MyMatch.Success)
                MsgStr = MsgStr.Replace(TempStr1 & MyMatch.Value & TempStr2, TempStr)
                MyMatch = MyMatch.NextMatch()
            End While
            MsgStrGetRece = MsgStr
        Catch ex As Exception
            MsgStrGetRece = "Errr"
        End Try


    End Function

    ''' <summary>
    ''' Loops until RepStr no longer occurs, so occurrences formed by a replacement are removed too.
    ''' Removing "ab" from "aabb" gives "ab", then "". An empty RepStr leaves the text as it is.
    ''' </summary>
    Function ReplaceStr(ByVal strMsg As String, ByVal RepStr As String, ByVal Res As String) As String
        Try
            Do While RepStr <> "" And InStr(strMsg, RepStr) <> 0
                strMsg = strMsg.Replace(RepStr, Res)
            Loop
            ReplaceStr = strMsg
        Catch ex As Exception
            ReplaceStr = "Errr"
        End Try

    End Function

    Function ReplaceSame(ByVal strMsg As String, ByVal RepStr As String) As String
        Try
            ' Repeats until no doubled RepStr remains: with ",", "a,,,b" becomes "a,,b", then
            ' "a,b".
            Do While InStr(strMsg, RepStr & RepStr) <> 0
                strMsg = strMsg.Replace(RepStr & RepStr, RepStr)
            Loop
            ReplaceSame = strMsg
        Catch ex As Exception
            ReplaceSame = "Errr"
        End Try
    End Function

    Function Extract(ByVal strMsg As String, ByVal startStr As String, ByVal endStr As String, ByVal Rete As String) As String
        Try
            Dim MyRegex As Regex
            MyRegex = New Regex("(?is)(?<=" & startStr & ").*?(?=" & endStr & ")")
            ' Only the first match is used. On "<p>hi</p>" with markers "<p>" and "</p>", Rete
            ' "True" gives "<p>hi</p>" and anything else gives "hi". With no match the value is
            ' empty, so "True" returns just the two markers.
            If Rete = "True" Then
                Extract = startStr & MyRegex.Match(strMsg).Value & endStr
            Else
                Extract = MyRegex.Match(strMsg).Value
            End If
        Catch ex As Exception
            Extract = "Errr"
        End Try
    End Function

    Function BadWordReplace(ByVal MsgStr As String, ByVal ActName As String) As String
        Try
            ' Dir returns an empty string for a missing rule file, and the text then comes back
            ' unchanged.
            If Dir(ActName) <> "" Then
                Dim Actxm = New XmlDocument
                Actxm.Load(ActName)
                Dim Bookdom = Actxm.SelectSingleNode("Root").ChildNodes
                Dim SType, Ctype1, Ctype2 As String
                ' SType, Ctype1 and Ctype2 are reset per rule, so a rule without one of these tags
                ' does not reuse the previous rule's value.
                For Each node1 As XmlNode In Bookdom
                    SType = ""
                    Ctype1 = ""
                    Ctype2 = ""
                    Dim book_dom As XmlNodeList = node1.ChildNodes
                    For Each books As XmlNode In book_dom
                        If books.Name = "字符标识1" Then
                            Ctype1 = books.InnerText
                        End If
                        If books.Name = "字符标识2" Then
                            Ctype2 = books.InnerText
                        End If
                        If books.Name = "过滤方式" Then
                            SType = books.InnerText
                        End If
                    Next
                    ' Rules apply in file order, each on the previous result. 直接替换 removes every
                    ' occurrence of the first marker. 条件过滤 takes the first block from marker to
                    ' marker and removes every copy of that block.
                    If SType = "直接替换" Then
                        MsgStr = ReplaceStr(MsgStr, Ctype1, "")
                    End If
                    If SType = "条件过滤" Then
                        MsgStr = MsgStr.Replace(Extract(MsgStr, Ctype1, Ctype2, "True"), "")
                    End If
                Next
            End If
            BadWordReplace = MsgStr
        Catch ex As Exception
            BadWordReplace = MsgStr
        End Try
    End Function

    '将html编码为xml字符串,即将html转换为xml
    Function HtmlEncode(ByVal str As String) As String
        ' 将导入的非空字符串进行替换，要注意次序　　　 
        If Not IsDBNull(str) And str <> "" Then
            ' The ampersand goes first so entities added by later steps are not escaped again.
            str = str.Replace("&", "&amp;")
            str = str.Replace("\n", "<BR>")
            str = str.Replace("'", "&apos;")
            str = str.Replace(">", "&gt;")
            str = str.Replace("<", "&lt;")
            str = str.Replace(" ", "&nbsp;")
            str = str.Replace("""", "&quot;")
            str = str.Replace("'", "&#39;")
            ' Double line feeds go first so a blank line becomes a paragraph break.
            str = str.Replace(vbLf + vbLf, "</P><P> ")
            str = str.Replace(vbLf, "<BR> ")
        End If
        Return str
    End Function

    '将xml转换为html
    Function HtmlDecode(ByVal str As String) As String
        ' 将导入的非空字符串进行替换，要注意次序　　　
        If Not IsDBNull(str) And str <> "" Then
            str = str.Replace("&amp;", "&")
            str = str.Replace("&apos;", "'")
            str = str.Replace("&gt;", ">")
            str = str.Replace("&lt;", "<")
            str = str.Replace("&nbsp;", " ")
            str = str.Replace("&quot;", """")
            str = str.Replace("&#39;", "'")
            ' Spaced forms go before plain "<BR>" so the space that HtmlEncode adds is removed
            ' too.
            str = str.Replace("</P><P> ", vbLf + vbLf)
            str = str.Replace("<BR> ", vbLf)
            str = str.Replace("<BR>", vbLf)
        End If

        Return str
    End Function

End Class
