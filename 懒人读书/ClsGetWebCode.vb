''' <summary>
''' Fetches a page's source in one of two ways. In client mode it copies GetWebCode.exe into a
''' per-call folder under Temp/HtmlCode and writes the URL to a file named Temp there. It then runs
''' the copy, reads the same file back as the source and deletes the folder. Otherwise it posts to
''' the URL through the XMLHttp COM object. Either way, empty text or text equal to the URL is
''' reported as "Errr".
''' </summary>
Public Class ClsGetWebCode

    Function GetCode(ByVal Url As String, ByVal IsGB2312 As String, ByVal TimeOut As Integer, ByVal IsClinet As String) As String
        ' The name from FormatName gives each call its own folder and its own copy of the
        ' executable.
        Dim Randis As String = SysFunction.Cfun.FormatName()
        Dim HtmlStr As String
        Try
            If IsClinet = "True" Then '判断是否使用客户端方式获取采集
                SysFunction.Cfil.AddFolder("Temp/HtmlCode/" & Randis) '添加临时文件夹
                SysFunction.Cfil.CopyFile("GetWebCode.exe", "Temp/HtmlCode/" & Randis & "/" & Randis & ".exe") '添加中介exe程序
                SysFunction.Cfil.SaveTxt("Temp/HtmlCode/" & Randis & "/Temp", Url, "GB2312") '存储采集链接
                Dim procStartinfo As New System.Diagnostics.ProcessStartInfo
                procStartinfo.FileName = "Temp/HtmlCode/" & Randis & "/" & Randis & ".exe"
                Dim proc As Diagnostics.Process
                proc = System.Diagnostics.Process.Start(procStartinfo) '启动中介exe程序
                proc.WaitForInputIdle()
                ' TimeOut is in milliseconds. A helper still running after it is killed and
                ' awaited, so its copied exe can be deleted.
                proc.WaitForExit(TimeOut)
                If proc.HasExited = False Then '超时未退出（不论是否响应）就结束它，释放程序文件
                    proc.Kill()
                    proc.WaitForExit()
                End If
                proc.Close()
                ' If the helper wrote nothing, the file still holds the URL, and the check below
                ' turns that into "Errr".
                HtmlStr = SysFunction.Cfil.ReadTxt("Temp/HtmlCode/" & Randis & "/Temp", "GB2312") '读取获取的源码
                SysFunction.Cfil.DelFolder("Temp/HtmlCode/" & Randis) '删除临时文件夹
            Else
                HtmlStr = GetCodeIsXML(Url, IsGB2312)
            End If
            ' ReadTxt ends the text with a line break, so it is trimmed before the comparison.
            If HtmlStr.Trim = Url Or HtmlStr.Trim = "" Then
                GetCode = "Errr"
            Else
                GetCode = HtmlStr
            End If
        Catch ex As Exception
            SysFunction.Cfil.DelFolder("Temp/HtmlCode/" & Randis)
            GetCode = "Errr"
        End Try
    End Function

    ''' <summary>
    ''' Sends a synchronous POST through the COM XMLHttp object. "GB2312" decodes the raw bytes as
    ''' GB2312; otherwise the object's own text decoding is used.
    ''' </summary>
    Private Function GetCodeIsXML(ByVal url_Link As String, ByVal IsGb2312 As String) As String
        Dim result As String
        Try
            Dim res As String
            Dim oXML As Object = CreateObject("Microsoft.XMLHttp")
            Dim ob As Object
            With oXML
                .Open("POST", url_Link, False)
                .Send()
                If IsGb2312 = "GB2312" Then
                    ' ResponseBody holds the raw bytes, which are needed to decode the response as
                    ' GB2312.
                    ob = .ResponseBody
                    res = System.Text.Encoding.GetEncoding("GB2312").GetString(ob) '编码

                Else
                    ob = .ResponseText
                    res = ob.ToString
                End If
            End With
            oXML = Nothing
            result = res
        Catch ex As Exception
            result = "Errr"
        End Try
        Return result
    End Function

End Class
