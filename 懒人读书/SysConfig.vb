''' <summary>
''' A settings dialog that reads five options from the Config section of Config.ini through
''' SysFunction.Cini when it loads, and writes them back when Button1 is clicked. Four check boxes
''' map to Yes/No keys. A missing key falls back to the default given in each Getini call, so image
''' download, text download and image update are on by default and book auto-update is off. The
''' interval combo box is stored as its text under DownSleep. Saving writes every key and then
''' closes the form.
''' </summary>
Public Class SysConfig

    Private Sub SysConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        章节下载间隔.SelectedIndex = 0
        章节下载间隔.DropDownStyle = ComboBoxStyle.DropDownList


        ' Only the exact string "Yes" checks a box; any other value leaves it unchanged.
        If SysFunction.Cini.Getini("Config", "IsDownImg", "Yes", "Config.ini") = "Yes" Then
            下载图片到本地.Checked = True
        End If

        If SysFunction.Cini.Getini("Config", "IsDownTxt", "Yes", "Config.ini") = "Yes" Then
            下载TXT到本地.Checked = True
        End If

        If SysFunction.Cini.Getini("Config", "AutoUpBook", "No", "Config.ini") = "Yes" Then
            自动更新书籍.Checked = True
        End If

        If SysFunction.Cini.Getini("Config", "AutoDownImg", "Yes", "Config.ini") = "Yes" Then
            自动更新缺图章节.Checked = True
        End If

        章节下载间隔.Text = SysFunction.Cini.Getini("Config", "DownSleep", "0", "Config.ini")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If 下载图片到本地.Checked = True Then
            SysFunction.Cini.Writeini("Config", "IsDownImg", "Yes", "Config.ini")
        Else
            SysFunction.Cini.Writeini("Config", "IsDownImg", "No", "Config.ini")
        End If

        If 下载TXT到本地.Checked = True Then
            SysFunction.Cini.Writeini("Config", "IsDownTxt", "Yes", "Config.ini")
        Else
            SysFunction.Cini.Writeini("Config", "IsDownTxt", "No", "Config.ini")
        End If

        If 自动更新书籍.Checked = True Then
            SysFunction.Cini.Writeini("Config", "AutoUpBook", "Yes", "Config.ini")
        Else
            SysFunction.Cini.Writeini("Config", "AutoUpBook", "No", "Config.ini")
        End If

        If 自动更新缺图章节.Checked = True Then
            SysFunction.Cini.Writeini("Config", "AutoDownImg", "Yes", "Config.ini")
        Else
            SysFunction.Cini.Writeini("Config", "AutoDownImg", "No", "Config.ini")
        End If

        ' The combo box text is written as it is, with no check that it is a number.
        SysFunction.Cini.Writeini("Config", "DownSleep", 章节下载间隔.Text, "Config.ini")
        MsgBox("保存完毕")
        Me.Close()
    End Sub
End Class
