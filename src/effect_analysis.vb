' Builds an HTML chart page of the LoginId user's practice history for one subject and hands it to
' openWithDesktop. The three chart buttons call analysis_drawing with mode 0, 1 or 2 (per record,
' per day, per month). That method checks the range, subject and minimum-quantity choices, writes
' the page to usage.htm in tmpdir, and queries the history table on the shared ucon connection
' between openDB2 and closeDB2. It then appends two jQuery flot data series to the page. The radio
' buttons choose between a preset day count in Combo3 and an explicit range from the two date
' pickers, and between two ways of filling the subject list in Combo4.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Friend Class effect_analysis
    Inherits System.Windows.Forms.Form
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Command3, Command4 and Command5 give the monthly, daily and per-record charts by passing
    ''' mode 2, 1 and 0.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        analysis_drawing(2)
    End Sub
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        analysis_drawing(1)
    End Sub
    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        analysis_drawing(0)
    End Sub

    Private Sub effect_analysis_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Index 0 of every combo is a prompt item, which analysis_drawing treats as no choice
        ' made.
        GetLocalSubjectList(Combo4, "請選擇欲統計的科目...")

        Combo3.Items.Clear()
        ' Each item's key is a day count that analysis_drawing puts into a DATE_SUB interval; the
        ' prompt's key 0 is never used because index 0 is rejected.
        Combo3.Items.Add(New ComboboxItem("請選擇統計範圍...", 0))
        Combo3.Items.Add(New ComboboxItem("最近一天", 1))
        Combo3.Items.Add(New ComboboxItem("最近三天", 3))
        Combo3.Items.Add(New ComboboxItem("最近七天", 7))
        Combo3.Items.Add(New ComboboxItem("最近十五天", 15))
        Combo3.Items.Add(New ComboboxItem("最近一個月", 30))
        Combo3.Items.Add(New ComboboxItem("最近二個月", 60))
        Combo3.Items.Add(New ComboboxItem("最近三個月", 90))
        Combo3.Items.Add(New ComboboxItem("最近四個月", 120))
        ' Combo1's text is read with Val as the minimum question count, so an item reading 10
        ' keeps rows whose quantity is 10 or more.
        Combo1.SelectedIndex = 0
        Combo3.SelectedIndex = 0
        ' Both pickers start equal, so the date-range mode fails the start-before-end check until
        ' one of them is changed.
        DTPicker1.Value = Today
        DTPicker2.Value = Today
    End Sub

    Private Sub Label6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label6.Click
        openWithDesktop("https://help.example/html/effect_analysis.html")
    End Sub
    Private Sub _Option1_0_CheckedChanged(sender As Object, e As EventArgs) Handles _Option1_0.CheckedChanged
        ' Skips events raised before the control's handle exists, such as during form setup.
        If Not _Option1_0.IsHandleCreated Then Exit Sub
        ' The preset day range and the explicit date range are mutually exclusive inputs; only the
        ' active one is enabled.
        If _Option1_0.Checked Then
            Combo3.Enabled = True
            DTPicker1.Enabled = False
            DTPicker2.Enabled = False
        Else
            Combo3.Enabled = False
            DTPicker1.Enabled = True
            DTPicker2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Validates the inputs, then writes the page head, the data series and the plot call in that
    ''' order, because the script block opened before the query is closed only after the series are
    ''' written.
    ''' </summary>
    Private Sub analysis_drawing(mode As Byte)
        Dim SQL, sbufb, sbufa, id As String
        SQL = ""
        If _Option1_0.Checked Then
            If Combo3.SelectedIndex = 0 Then
                MsgBox("請指定合適的「統計週期」!", vbExclamation + vbOKOnly, "錯誤")
                Combo3.Focus()
                Exit Sub
            End If
        Else
            ' Values are compared with their times, so a start earlier on the same day passes,
            ' while equal values are rejected.
            If DTPicker1.Value >= DTPicker2.Value Then
                MsgBox("抱歉~~查詢開始時間必須小於截止時間!", vbExclamation + vbOKOnly)
                Exit Sub
            End If
        End If
        If Combo4.SelectedIndex = 0 Then
            MsgBox("請指定欲統計的「科目名稱」!", vbExclamation + vbOKOnly, "錯誤")
            Combo4.Focus()
            Exit Sub
        End If
        If Combo1.SelectedIndex = 0 Then
            MsgBox("請指定「題目數量下限」!", vbExclamation + vbOKOnly, "錯誤")
            Combo1.Focus()
            Exit Sub
        End If

        frm_busy.Show()
        Dim sbuf As System.IO.StreamWriter
        ' False overwrites the previous usage.htm, so each run replaces the last chart.
        sbuf = My.Computer.FileSystem.OpenTextFileWriter(tmpdir & "usage.htm", False)
        sbuf.WriteLine("<HTML><title>平日自我練習成效分析</title><HEAD><meta http-equiv='Content-Type' content='text/html; charset=utf-8'>")
        sbuf.WriteLine("<link href='file:///" & My.Application.Info.DirectoryPath & "\Layout.css' rel='StyleSheet' type='Text/css'></link>")
        sbuf.WriteLine("<script language='javascript' type='text/javascript' src='https://cdn.example/js/jquery.js'></script>")
        sbuf.WriteLine("<!--[if IE]><script language='javascript' type='text/javascript' src='https://cdn.example/js/excanvas.pack.js'></script><![endif]-->")
        sbuf.WriteLine("<script language='javascript' type='text/javascript' src='https://cdn.example/js/jquery.flot.js'></script>")
        If _Option1_0.Checked Then
            Select Case mode
                Case 0
                    sbuf.WriteLine("</head><BODY><center><h2>單次學習成效分析</h2>")
                    ' DATE_SUB(...)+0 yields a yyyymmdd number compared with the first eight
                    ' characters of `date`; with key 7 this keeps rows from seven days before
                    ' today through today, which is eight calendar days. All three modes build the
                    ' same filter and differ only in the heading.
                    SQL = " DATE_SUB(CURDATE(),INTERVAL " & Combo3.SelectedItem.key & " DAY)+0 <= left(`date`,8) "
                Case 1
                    sbuf.WriteLine("</head><BODY><center><h2>日平均學習成效分析</h2>")
                    SQL = " DATE_SUB(CURDATE(),INTERVAL " & Combo3.SelectedItem.key & " DAY)+0 <= left(`date`,8) "
                Case 2
                    sbuf.WriteLine("</head><BODY><center><h2>月平均學習成效分析</h2>")
                    SQL = " DATE_SUB(CURDATE(),INTERVAL " & Combo3.SelectedItem.key & " DAY)+0 <= left(`date`,8) "
            End Select
            sbuf.WriteLine("<h3>" & Combo3.Text & " 內，練習 " & Combo4.Text & "，題數 " & Combo1.Text & "(含)以上的學習成效分析</h3>")
        Else
            Select Case mode
                Case 0
                    sbuf.WriteLine("</head><BODY><center><h2>單次學習成效分析</h2>")
                    ' The range runs from the start's minute to the end of its last day.
                    SQL = " " & Format(DTPicker1.Value, "yyyyMMddHHmm00") & " <= `date` and " & Format(DTPicker2.Value, "yyyyMMdd235959") & ">= `date` "
                ' The bounds are 14-digit yyyyMMddHHmmss values, the same in each mode, so `date`
                ' is compared as that form.
                Case 1
                    sbuf.WriteLine("</head><BODY><center><h2>日平均學習成效分析</h2>")
                    SQL = " " & Format(DTPicker1.Value, "yyyyMMddHHmm00") & " <= `date` and " & Format(DTPicker2.Value, "yyyyMMdd235959") & ">= `date` "
                Case 2
                    sbuf.WriteLine("</head><BODY><center><h2>月平均學習成效分析</h2>")
                    SQL = " " & Format(DTPicker1.Value, "yyyyMMddHHmm00") & " <= `date` and " & Format(DTPicker2.Value, "yyyyMMdd235959") & ">= `date` "
            End Select
            ' The heading shows 23:59 as the end to match the end-of-day upper bound in the
            ' filter.
            sbuf.WriteLine("<h3>" & Format(DTPicker1.Value, "yyyy-MM-dd HH:mm") & " 至 " & Format(DTPicker2.Value, "yyyy-MM-dd 23:59") & " 間，練習 " & Combo4.Text & "，題數 " & Combo1.Text & "(含)以上的學習成效分析</h3>")
        End If

        sbuf.WriteLine("<div id='placeholder' style='width:650px;height:300px;'></div>")
        sbuf.WriteLine("<div id='objLegend' style='margin-left:10px'></div>")
        sbuf.WriteLine("<script id='source' language='javascript' type='text/javascript'>")
        sbuf.WriteLine("$(function () {")

        frm_busy.wait()
        id = LoginId
        openDB2()
        Dim MysqlCmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim MysqlDr As MySql.Data.MySqlClient.MySqlDataReader
        ' i is not declared here and is reset so the x positions of each run start at 1.
        i = 0
        sbufa = "var data1 = ["
        sbufb = "var data2 = ["
        Select Case mode
            Case 0
                ' Mode 0 returns one row per record, with quantity as total; modes 1 and 2 group
                ' on the first 8 or 6 characters of `date`, counting records per day or per month
                ' and averaging the degree. Rows whose mode is 電子試卷 are excluded. Only the date
                ' filter is concatenated; id, subject and quantity go in as parameters.
                MysqlCmd.CommandText = "select `quantity` as total ,`degree` as deg from `history`  where `id`=@id and " & SQL & " and `history`.`subject`=@subject and `quantity` >=@quantity and `mode`!='電子試卷';"
            Case 1
                MysqlCmd.CommandText = "select left(`date`,8) as dd,count(*) as total, avg(`degree`) as deg from `history`  where `id`=@id and " & SQL & " and `history`.`subject`=@subject and `quantity` >=@quantity and `mode`!='電子試卷' group by left(`date`,8);"
            Case 2
                MysqlCmd.CommandText = "select left(`date`,6) as dd,count(*) as total, avg(`degree`) as deg from `history`  where `id`=@id and " & SQL & " and `history`.`subject`=@subject and `quantity` >=@quantity and `mode`!='電子試卷' group by left(`date`,6);"
        End Select
        MysqlCmd.Parameters.AddWithValue("@id", id)
        ' The subject parameter is the selected item's key, not its displayed text.
        MysqlCmd.Parameters.AddWithValue("@subject", Combo4.SelectedItem.key)
        MysqlCmd.Parameters.AddWithValue("@quantity", Val(Combo1.Text))
        MysqlCmd.Connection = ucon
        MysqlDr = MysqlCmd.ExecuteReader()
        While MysqlDr.Read()
            frm_busy.wait()
            i = i + 1
            ' The x value is the running row number, not the date, which is why the x axis is
            ' hidden; three rows give data1 = [[1,d1],[2,d2],[3,d3]].
            sbufa &= "[" & i & "," & MysqlDr.GetInt32("deg") & "],"
            sbufb &= "[" & i & "," & MysqlDr.GetString("total") & "],"
        End While
        MysqlDr.Close()
        MysqlCmd.Dispose()
        closeDB2()
        ' Removes the trailing comma; with no rows the text stays "var data1 = [" and becomes an
        ' empty array "[]".
        sbufa = sbufa.TrimEnd(","c) & "]"
        sbufb = sbufb.TrimEnd(","c) & "]"
        frm_busy.wait()

        sbuf.WriteLine(sbufa)
        sbuf.WriteLine(sbufb)
        Select Case mode
            Case 0
                ' The counts in data2 go on the right axis and the scores in data1 on the left
                ' axis, fixed at 0 to 100. In mode 0 the right axis is fixed at 0 to 60 questions,
                ' while modes 1 and 2 let it scale.
                sbuf.WriteLine("$.plot($('#placeholder'),[ { data: data2, lines: { show: true },points: { show: true },label: '練習題數', yaxis: 2 }, { data: data1,lines: { show: true },points: { show: true },label: '練習成績' }],")
                sbuf.WriteLine("{ xaxis: {tickDecimals:0,show:false },yaxis: { min: 0,max:100 ,tickFormatter: function (v, axis) { return v.toFixed(axis.tickDecimals) +'分' }},y2axis: {min: 0,max:60,tickDecimals:0,tickFormatter: function (v, axis) { return v.toFixed(axis.tickDecimals) +'題' }},legend:{ show: true,container: $('#objLegend')} });")
            Case 1
                sbuf.WriteLine("$.plot($('#placeholder'),[ { data: data2, lines: { show: true },points: { show: true },label: '單日練習次數', yaxis: 2 }, { data: data1,lines: { show: true },points: { show: true },label: '平均分數' }],")
                sbuf.WriteLine("{ xaxis: {tickDecimals:0,show:false },yaxis: { min: 0,max:100 ,tickFormatter: function (v, axis) { return v.toFixed(axis.tickDecimals) +'分' }},y2axis: {tickDecimals:0,tickFormatter: function (v, axis) { return v.toFixed(axis.tickDecimals) +'次' }},legend:{ show: true,container: $('#objLegend')} });")
            Case 2
                sbuf.WriteLine("$.plot($('#placeholder'),[ { data: data2, lines: { show: true },points: { show: true },label: '單月練習次數', yaxis: 2 }, { data: data1,lines: { show: true },points: { show: true },label: '平均分數' }],")
                sbuf.WriteLine("{ xaxis: {tickDecimals:0,show:false },yaxis: { min: 0,max:100 ,tickFormatter: function (v, axis) { return v.toFixed(axis.tickDecimals) +'分' }},y2axis: {tickDecimals:0,tickFormatter: function (v, axis) { return v.toFixed(axis.tickDecimals) +'次' }},legend:{ show: true,container: $('#objLegend')} });")
        End Select
        sbuf.WriteLine("});")
        sbuf.WriteLine("</script></body></html>")
        ' The writer is closed before the file is opened so its content is complete.
        sbuf.Close()
        openWithDesktop(tmpdir & "usage.htm")
        frm_busy.Close()
        MsgBox("自我練習成效成析完成!", vbOKOnly + vbInformation, "學習成效分析")

    End Sub
    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        ' eventSender is late-bound under Option Strict Off, and only the newly checked button
        ' reloads the list, so each switch fills Combo4 once.
        If eventSender.Checked Then
            GetLocalSubjectList(Combo4, "請選擇欲統計的科目...")
        End If
    End Sub

    Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
        If eventSender.Checked Then
            ' Fills Combo4 from the source used by GetSubjectList_v3 instead of the local list
            ' used on load and by Option2.
            GetSubjectList_v3(Combo4, "請選擇欲統計的科目...", 0, True, False)
        End If
    End Sub
End Class
