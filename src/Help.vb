' Builds a fixed HTML help page in memory when the form loads and hands it to the HelpData control
' to display. The page is put together line by line in a StringBuilder and assigned only once,
' after the closing html tag, so the control always receives a complete document.
Imports System.IO.Ports
Imports System.Text

Public Class Help

    Private Sub Help_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        ' AppendLine adds a line break after each piece, so the generated markup has one element
        ' per line, and the empty AppendLine leaves a blank line between head and body.
        Dim str As New StringBuilder

        str.AppendLine("<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">")
        str.AppendLine("<html xmlns=""http://www.w3.org/1999/xhtml"">")
        str.AppendLine("<head>")
        ' The gb2312 charset is only a label inside the markup, because the page reaches the
        ' control as a .NET string rather than as encoded bytes.
        str.AppendLine("<meta http-equiv=""Content-Type"" content=""text/html; charset=gb2312"" />")
        str.AppendLine("<title>Notepad# 使用说明</title>")
        str.AppendLine("</head>")
        str.AppendLine("")
        str.AppendLine("<body>")
        str.AppendLine("<p>欢迎你使用Notepad#(Notepad Sharp, 下面简称NS), 本说明书会向你介绍:</p>")
        str.AppendLine("<ul >")
        str.AppendLine("       <li>开始使用</li>")
        str.AppendLine("       <li>打开\保存文件</li>")
        str.AppendLine("       <li>编译\运行代码</li>")
        str.AppendLine("       <li>设置选项 </li>")
        str.AppendLine("</ul>")
        str.AppendLine("<h3>开始使用</h3>")
        str.AppendLine("<p>要使用本软件, 必须安装 <a href=""http://www.microsoft.com/downloads/details.aspx?FamilyID=9cfb2d51-5ff4-4491-b0e5-b386f32c0992&amp;displaylang=en"">.NET Framework 4.0</a> 或以上版本, 如果你已经安装过, 则不用再次安装。</p>")
        str.AppendLine("<p>只要打开本软件就可以使用。</p>")
        str.AppendLine("<h3>打开\保存文件</h3>")
        str.AppendLine("<h4>打开</h4>")
        ' Quote marks in the visible text are written as &quot; entities, while the quotes around
        ' attribute values are VB's doubled quotes.
        str.AppendLine("<p>选择&quot;文件&quot;--&quot;打开&quot;, 如果此时有文件没保存, NS会提示你保存这个文件。然后弹出一个窗口让你选择文件, 点确定就可以打开了。</p>")
        str.AppendLine("<h4>保存</h4>")
        str.AppendLine("<p>选择&quot;文件&quot;--&quot;保存&quot;, 如果这个文件没有保存过, NS就会弹出一个窗口让你选择文件存放路径, 点确定就可以保存了。</p>")
        str.AppendLine("<h3>编译\运行代码 </h3>")
        str.AppendLine("<p>选择&quot;编译&quot;, 按照语言选择就可以了, 选择的语言与当前文件扩展名不相符的话, 会弹出错误提示。</p>")
        str.AppendLine("<h3>设置选项 </h3>")
        str.AppendLine("<p>可以设置颜色、字体、是否高亮。</p>")
        str.AppendLine("<p>&nbsp;</p>")
        str.AppendLine("<p>Written by mivebex.</p>")
        str.AppendLine("</body>")
        str.AppendLine("</html>")

        ' Each load rebuilds the whole page and replaces whatever the control showed before.
        HelpData.DocumentText = str.ToString()

    End Sub

End Class
