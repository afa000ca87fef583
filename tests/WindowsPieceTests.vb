Imports System.IO
Imports 懒人读书

''' <summary>
''' What the program asks of Windows: the settings file, fetching pages, removing folders, and the
''' helper program GetWebCode with its browser.
''' </summary>
Public Class WindowsPieceTests
    Public Sub New()
        Fresh()
    End Sub

    Private Function Shown(ByVal Config As SysConfig) As String
        ' For example, the defaults read "True|True|False|True|0".
        Return String.Join("|", {Config.下载图片到本地.Checked, Config.下载TXT到本地.Checked, Config.自动更新书籍.Checked, Config.自动更新缺图章节.Checked, Config.章节下载间隔.Text})
    End Function

    <Fact>
    Public Sub Settings_open_with_defaults_and_show_again_what_was_saved()
        Dim User As New Driver
        Dim Seen As New List(Of String)
        ' Open is run twice, so the second dialog shows whatever the first one saved.
        Dim Open As Action = Sub() Global.懒人读书.My.MyProject.Forms.SysConfig.ShowDialog()
        User.Run(Open, Sub(Window)
                           Dim Config As SysConfig = Window
                           Seen.Add(Shown(Config))
                           Config.下载图片到本地.Checked = False
                           Config.自动更新书籍.Checked = True
                           Config.章节下载间隔.SelectedItem = "3"
                           ' Run returns only when ShowDialog does, so Button1 must save, show
                           ' 保存完毕 and close the window.
                           Config.Button1.PerformClick()
                       End Sub)
        User.Run(Open, Sub(Window)
                           Seen.Add(Shown(Window))
                           Window.Close()
                       End Sub)
        Assert.Equal({"True|True|False|True|0", "False|True|True|True|3"}, Seen)
        Assert.Equal({"保存完毕"}, User.Said)
        ' The saved choices are stored in Config.ini under IsDownImg and DownSleep.
        Assert.Equal("No", SysFunction.Cini.Getini("Config", "IsDownImg", "Yes", "Config.ini"))
        Assert.Equal("3", SysFunction.Cini.Getini("Config", "DownSleep", "0", "Config.ini"))
    End Sub

    <Fact>
    Public Sub Pages_come_back_whole_in_either_coding_and_a_silent_site_gives_Errr()
        Dim Code As New ClsGetWebCode
        Dim Gone As String
        Using Web As New Site
            ' The same text is served in two charsets; GetCode decodes each page with the charset
            ' it is given, and "False" means no preloading.
            Web.Add("u.html", "<p>中文 UTF-8</p>", "utf-8")
            Web.Add("g.html", "<p>中文 GB2312</p>")
            Assert.Equal("<p>中文 UTF-8</p>", Code.GetCode(Web.Url & "u.html", "UTF-8", 5000, "False"))
            Assert.Equal("<p>中文 GB2312</p>", Code.GetCode(Web.Url & "g.html", "GB2312", 5000, "False"))
            Gone = Web.Url & "u.html"
        End Using
        ' After the site is disposed its listener is closed, so the request fails and GetCode
        ' returns "Errr" rather than throwing.
        Assert.Equal("Errr", Code.GetCode(Gone, "UTF-8", 5000, "False"))
    End Sub

    <Fact>
    Public Sub A_missing_database_is_reported_and_not_made()
        Dim User As New Driver
        Dim Db As New ClsAccess
        ' Opening a missing file shows the path in a message and does not create the file; the
        ' object stays unopened, so Read throws.
        User.Run(Sub() Db.Open("Book/none.mdb"))
        Assert.Equal({"数据库打开失败！Book/none.mdb"}, User.Said)
        Assert.False(File.Exists("Book/none.mdb"))
        Assert.ThrowsAny(Of Exception)(Function() Db.Read("Select * From BookList"))
    End Sub

    <Fact>
    Public Sub DelFolder_removes_a_folder_with_all_it_holds()
        Directory.CreateDirectory("Temp/del/sub")
        File.WriteAllText("Temp/del/a.txt", "a")
        File.WriteAllText("Temp/del/sub/b.txt", "b")
        ' A read-only file inside a subfolder must not stop DelFolder, which returns True, then
        ' False once the folder is gone.
        File.SetAttributes("Temp/del/sub/b.txt", FileAttributes.ReadOnly)
        Assert.True(SysFunction.Cfil.DelFolder("Temp/del"))
        Assert.False(Directory.Exists("Temp/del"))
        Assert.False(SysFunction.Cfil.DelFolder("Temp/del"))
    End Sub

    <Fact>
    Public Sub GetWebCode_puts_the_page_body_in_place_of_the_address_and_ends_without_one()
        Using Web As New Site
            Web.Add("p.html", "<html><head><title>t</title></head><body><div>书页</div></body></html>")
            Directory.CreateDirectory("Temp/gw")
            ' The helper is copied into its own folder, and the Temp file it uses sits beside it
            ' there.
            File.Copy("GetWebCode.exe", "Temp/gw/GetWebCode.exe")
            Dim Helper As Process = Process.Start("Temp/gw/GetWebCode.exe")
            Assert.True(Helper.WaitForExit(10000))
            ' With no Temp file, the helper exits by itself and does not create one.
            Assert.False(File.Exists("Temp/gw/Temp"))
            SysFunction.Cfil.SaveTxt("Temp/gw/Temp", Web.Url & "p.html", "GB2312")
            Helper = Process.Start("Temp/gw/GetWebCode.exe")
            Assert.True(Helper.WaitForExit(20000))
            ' Given an address in Temp, the helper writes back only the body's inner HTML; ReadTxt
            ' adds the final vbCrLf.
            Assert.Equal("<div>书页</div>" & vbCrLf, SysFunction.Cfil.ReadTxt("Temp/gw/Temp", "GB2312"))
        End Using
    End Sub

    <Fact>
    Public Sub GetCode_with_preloading_returns_the_body_through_GetWebCode()
        Using Web As New Site
            Web.Add("p.html", "<html><body><div>预加载</div></body></html>")
            ' Preloading goes through the helper, returns only the body and leaves no folder
            ' behind in Temp/HtmlCode.
            Assert.Equal("<div>预加载</div>" & vbCrLf, New ClsGetWebCode().GetCode(Web.Url & "p.html", "GB2312", 20000, "True"))
            Assert.Empty(Directory.GetDirectories("Temp/HtmlCode"))
        End Using
        Using Slow As New Site
            Slow.Add("p.html", "<p>慢</p>")
            Slow.Delay = 5000
            ' A 5-second delay against a 1-second timeout makes GetCode give "Errr". The /proc
            ' scan then confirms that no process whose command line mentions HtmlCode is left
            ' running.
            Assert.Equal("Errr", New ClsGetWebCode().GetCode(Slow.Url & "p.html", "GB2312", 1000, "True"))
            Assert.DoesNotContain(Directory.GetDirectories("/proc"), Function(Folder) Started(Folder).Contains("HtmlCode"))
        End Using
    End Sub

    ''' <summary>
    ''' The command line of a process, from its folder under /proc.
    ''' </summary>
    Private Function Started(ByVal Folder As String) As String
        Try
            ' A process can end between the listing and this read, and an empty command line then
            ' simply does not match.
            Return File.ReadAllText(Folder & "/cmdline")
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
