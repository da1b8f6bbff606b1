' This is the main form's startup and general-tab logic. On load it opens both Jet databases,
' fills the general-tab lists of active periodic and mirror backups, and runs a trial-period check
' against the SBU table reached through conL. The field commands and adapters are shared by every
' method here, and each query rewrites a command's CommandText just before calling Fill on the
' adapter wrapping it. Clicking a periodic entry reads its PERIOD row back and parses its OPT
' string into the detail text box. Switching tabs refreshes all lists.
Imports System.IO
Imports System.Security.AccessControl
Imports System.DateTime
Imports System.Data.OleDb
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by ExamProState: True when the LIC table holds at least one row, otherwise False.
    ''' </summary>
    Dim blnPro As Boolean = False
    Dim strAppPath As String = "c:\sb"
    ''' <summary>
    ''' Both connection strings are built from strAppPath when the field initialises, so changing
    ''' that path later does not move the databases.
    ''' </summary>
    Dim con As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""" & strAppPath & "\op\SBUD""")
    Dim conL As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""" & strAppPath & "\op\SBUL""")
    ''' <summary>
    ''' strSQLMr and strSQLPd run on con, and strSQLLc runs on conL. Each adapter below uses one of
    ''' them as its SelectCommand, so setting CommandText changes what that adapter's Fill reads.
    ''' </summary>
    Dim strSQLMr As OleDbCommand = con.CreateCommand() 'SBUD
    Dim strSQLPd As OleDbCommand = con.CreateCommand() 'SBUD
    Dim strSQLLc As OleDbCommand = conL.CreateCommand() 'SBUL
    Dim adpMr As New OleDbDataAdapter(strSQLMr)
    Dim adpPd As New OleDbDataAdapter(strSQLPd)
    Dim adpLc As New OleDbDataAdapter(strSQLLc)
    ''' <summary>
    ''' Checked after the frmEULA dialog closes; the install date is stored only when it is True by
    ''' then.
    ''' </summary>
    Public blnAgree As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As New DataTable()
        Dim dn As DateTime = Now()
        Dim dstinstall As DateTime, tssub As TimeSpan
        Dim curDirectory As String = AppDomain.CurrentDomain.BaseDirectory
        Dim frmL As New frmEULA
        ' The connections must be open before the first ExecuteNonQuery, which, unlike Fill, does
        ' not open a closed connection itself.
        con.Open()
        conL.Open()
        ' Equal minimum and maximum sizes fix the window at 531x646.
        MinimumSize = New Size(531, 646)
        MaximumSize = New Size(531, 646)
        UpdatePeriList()
        UpdateMirrList()
        UpdateGenList()
        '評価期間
        If blnRegist() Then GoTo licover
        strSQLLc.CommandText = "SELECT * FROM SBU"
        adpLc.Fill(dt)
        ' No rows means first start: the licence dialog is shown, and on agreement the current
        ' time becomes the single trial-start row.
        If dt.Rows.Count = 0 Then
            'ダイアログボックスを表示する
            frmL.ShowDialog()
            If blnAgree Then
                ' The date is written as text in the current culture's format, and Load later
                ' reads it back with Date.Parse, so both steps rely on the same format.
                strSQLLc.CommandText = "INSERT INTO SBU VALUES('" & dn & "')"
                strSQLLc.ExecuteNonQuery()

            End If
        Else
            dstinstall = Date.Parse(dt.Rows(0)("DATA"))
            tssub = dn.Subtract(dstinstall)
            ' If the row is 5 days 23 hours old, TotalDays is about 5.96, so the in-trial message
            ' is shown. At 7.0 or more, the expiry message and the frmUp dialog are shown instead,
            ' and loading continues either way.
            If tssub.TotalDays < 7 Then
                MsgBox("7日間の試用期間内です。", MsgBoxStyle.Information)
            Else
                MsgBox("7日間の試用期間を過ぎました。ライセンス登録してください。", MsgBoxStyle.Exclamation)
                Dim frmU As New frmUp
                frmU.ShowDialog()
            End If
        End If

licover:
    End Sub

    ''' <summary>
    ''' The result depends only on the SBU row count: 0 or 1 row gives False, and 2 or more gives
    ''' True.
    ''' </summary>
    Private Function blnRegist() As Boolean
        Dim dt As New DataTable()
        blnRegist = False
        strSQLLc.CommandText = "SELECT * FROM SBU"
        adpLc.Fill(dt)
        If dt.Rows.Count >= 2 Then
            blnRegist = True
        End If
    End Function

    Private Sub tabMain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabMain.SelectedIndexChanged
        UpdatePeriList()
        UpdateMirrList()
        UpdateGenList()
    End Sub

    ''' <summary>
    ''' Returns True for every drive type except Network. DriveInfo throws for a name it cannot read
    ''' as a drive.
    ''' </summary>
    Private Function blnOKDrive(Drive As String) As Boolean
        blnOKDrive = False
        Dim DI As New DriveInfo(Drive)
        If DI.DriveType <> DriveType.Network Then blnOKDrive = True
    End Function
    Private Sub ExamProState()
        Dim dt As New DataTable()
        strSQLLc.CommandText = "SELECT * FROM LIC"
        adpLc.Fill(dt)
        If dt.Rows.Count = 0 Then
            blnPro = False
        Else
            blnPro = True
        End If
        dt.Dispose()
    End Sub

    'リスト更新
    Private Sub UpdateGenList()
        Dim dtPd As New DataTable()
        Dim dtMr As New DataTable()
        ' Only periodic entries whose STATE_P flag is true are listed.
        strSQLPd.CommandText = "SELECT * FROM PERIOD WHERE STATE_P = TRUE"
        adpPd.Fill(dtPd)
        lvPdG.Items.Clear()
        For i As Integer = 0 To dtPd.Rows.Count - 1
            Dim lvi As New ListViewItem
            lvi.Text = dtPd.Rows(i)("PID")
            ' A TYPE outside these three adds no type column, so SRC_P and DST_P land one column
            ' to the left.
            Select Case dtPd.Rows(i)("TYPE")
                Case "MINUTE"
                    lvi.SubItems.Add("間隔")
                Case "WEEKLY"
                    lvi.SubItems.Add("毎週")
                Case "MONTHLY"
                    lvi.SubItems.Add("毎月")
            End Select
            lvi.SubItems.Add(dtPd.Rows(i)("SRC_P"))
            lvi.SubItems.Add(dtPd.Rows(i)("DST_P"))
            lvPdG.Items.Add(lvi)
            lvi = Nothing
        Next
        dtPd.Dispose()

        ' Mirror entries are filtered the same way, on STATE_M.
        strSQLMr.CommandText = "SELECT * FROM MIRROR WHERE STATE_M = TRUE"
        adpMr.Fill(dtMr)
        lvMrG.Items.Clear()
        For i As Integer = 0 To dtMr.Rows.Count - 1
            Dim lvi As New ListViewItem
            lvi.Text = dtMr.Rows(i)("MID")
            lvi.SubItems.Add(dtMr.Rows(i)("SRC_M"))
            lvi.SubItems.Add(dtMr.Rows(i)("DST_M"))
            lvMrG.Items.Add(lvi)
            lvi = Nothing
        Next
        dtMr.Dispose()
        ' The list was rebuilt with nothing selected, so the previous detail text is cleared.
        txtDetail.Text = ""
    End Sub

    'バックアップ情報一覧
    Private Sub lvPdG_Click(sender As Object, e As EventArgs) Handles lvPdG.Click
        Dim intIndex, lngLast, intNum
        Dim num
        Dim lvItem As New ListViewItem
        Dim dt As New DataTable()
        Dim strTime = ""
        Dim strTimeR = ""
        Dim strTimeS = ""
        Dim strPID
        ' Click can fire without a selected item; then nothing is queried.
        If lvPdG.SelectedItems.Count > 0 Then
            'クリックしたアイテムのインデックス番号を取得
            intIndex = lvPdG.SelectedItems(0).Index
            'クリックしたアイテムを取得
            lvItem = lvPdG.Items(intIndex)
            'クリックしたアイテムのテキスト
            strPID = lvItem.Text
            ' The item text is spliced in unquoted, so the lookup works as a numeric PID
            ' comparison and reads the first matching row.
            strSQLPd.CommandText = "SELECT * FROM PERIOD WHERE PID = " & strPID
            adpPd.Fill(dt)
            Dim SRC = dt.Rows(0)("SRC_P")
            Dim DST = dt.Rows(0)("DST_P")
            Dim strType = dt.Rows(0)("TYPE")
            Dim strOpt = dt.Rows(0)("OPT")
            Select Case strType
                Case "MINUTE"
                    strTimeR = "実行間隔"
                    ' The +4 skips "/mo " to the value, which runs to the end of OPT; an OPT
                    ' ending in "/mo 30" gives "30". If "/mo" is absent, InStr returns 0 and
                    ' reading starts at character 4.
                    intNum = InStr(strOpt, "/mo") + 4
                    lngLast = Len(strOpt)
                    num = Mid(strOpt, intNum, lngLast - intNum + 1)
                    ' num holds text, which late binding converts for these numeric comparisons.
                    ' Any value not listed leaves strTime empty.
                    Select Case num
                        Case 720
                            strTime = "12時間毎"
                        Case 360
                            strTime = "6時間毎"
                        Case 240
                            strTime = "4時間毎"
                        Case 120
                            strTime = "2時間毎"
                        Case 60
                            strTime = "1時間毎"
                        Case 30
                            strTime = "30分毎"
                        Case 10
                            strTime = "10分毎"
                    End Select
                    txtDetail.Text = "バックアップID　 " & vbTab & ": " & strPID & vbCrLf & "コピー元         " & vbTab & ": " & SRC & vbCrLf & "コピー先         " & vbTab & ": " & DST & vbCrLf &
                        "バックアップ種別 " & vbTab & ": " & strTimeR & vbCrLf & "バックアップ間隔 " & vbTab & ": " & strTime
                Case "WEEKLY"
                    strTimeR = "毎週"
                    ' Day names are always joined in Sunday-to-Saturday order with ", ", whatever
                    ' their order in OPT.
                    If InStr(strOpt, "SUN") > 0 Then strTime = "日曜日"
                    If InStr(strOpt, "MON") > 0 Then If strTime = "" Then strTime = "月曜日" Else strTime = strTime & ", 月曜日"
                    If InStr(strOpt, "TUE") > 0 Then If strTime = "" Then strTime = "火曜日" Else strTime = strTime & ", 火曜日"
                    If InStr(strOpt, "WED") > 0 Then If strTime = "" Then strTime = "水曜日" Else strTime = strTime & ", 水曜日"
                    If InStr(strOpt, "THU") > 0 Then If strTime = "" Then strTime = "木曜日" Else strTime = strTime & ", 木曜日"
                    If InStr(strOpt, "FRI") > 0 Then If strTime = "" Then strTime = "金曜日" Else strTime = strTime & ", 金曜日"
                    If InStr(strOpt, "SAT") > 0 Then If strTime = "" Then strTime = "土曜日" Else strTime = strTime & ", 土曜日"
                    ' The start time is whatever follows "/st " up to the end of OPT.
                    intNum = InStr(strOpt, "/st") + 4
                    lngLast = Len(strOpt)
                    strTimeS = Mid(strOpt, intNum, lngLast - intNum + 1)
                    txtDetail.Text = "バックアップID 　" & vbTab & ": " & strPID & vbCrLf & "コピー元         " & vbTab & ": " & SRC & vbCrLf & "コピー先         " & vbTab & ": " & DST & vbCrLf &
                        "バックアップ種別 " & vbTab & ": " & strTimeR & vbCrLf & "実行曜日 　　　　" & vbTab & ": " & strTime & vbCrLf & "実行時刻　　　　 " & vbTab & ": " & strTimeS
                Case "MONTHLY"
                    strTimeR = "毎月"
                    ' For OPT "/d 15 /st 09:00", intNum is 1+3=4 and " /st" is found at 6, so Mid
                    ' reads 2 characters, "15". The time part then starts at 7+4=11 and gives
                    ' "09:00".
                    intNum = InStr(strOpt, "/d") + 3
                    lngLast = InStr(strOpt, " /st")
                    num = Mid(strOpt, intNum, lngLast - intNum)
                    strTime = num & "日"
                    intNum = InStr(strOpt, "/st") + 4
                    lngLast = Len(strOpt)
                    strTimeS = Mid(strOpt, intNum, lngLast - intNum + 1)
                    txtDetail.Text = "バックアップID　 " & vbTab & ": " & strPID & vbCrLf & "コピー元         " & vbTab & ": " & SRC & vbCrLf & "コピー先         " & vbTab & ": " & DST & vbCrLf &
                        "バックアップ種別 " & vbTab & ": " & strTimeR & vbCrLf & "実行日　 　　　　" & vbTab & ": " & strTime & vbCrLf & "実行時刻　　　　 " & vbTab & ": " & strTimeS
            End Select
        End If
        ' Releases the single-row table used for the detail lookup.
        dt.Dispose()
    End Sub
End Class
