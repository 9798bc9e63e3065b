' Drives a message-box display test. The constructor runs the NonMsgNet initializer and keeps its
' result. One click handler, shared by six buttons, maps the clicked button to a button set, an
' icon and a size flag, then passes eight long sample texts in turn to MsgBoxClass.Show with those
' settings. Each text has a short first line and a long unbroken second line, each in a different
' character width. The sixth button alone switches MsgBoxClass.Enable off for the run, and the
' handler's last step switches it back on.
Imports NonMsgNet
Public Class Form1
    ''' <summary>
    ''' Holds the value returned by NonMsgNet_Init during construction.
    ''' </summary>
    Private blnNonMsgNet As Boolean
    ''' <summary>
    ''' The initializer runs before InitializeComponent, so it finishes before any control on the
    ''' form exists.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        blnNonMsgNet = MessageBox.NonMsgNet_Init()
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' The sender reference alone picks the case, and Button6 falls into the Else branch.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click
        Dim buttons As MessageBoxButtons
        Dim msg As String
        Dim startChar As String
        Dim blnLarge As Boolean = False
        Dim offset As Integer
        Dim icon As MessageBoxIcon = MessageBoxIcon.None
        If sender Is Button1 Then
            buttons = MessageBoxButtons.OK
        ElseIf sender Is Button2 Then
            buttons = MessageBoxButtons.OK
            icon = MessageBoxIcon.Information
        ElseIf sender Is Button3 Then
            buttons = MessageBoxButtons.OKCancel
            icon = MessageBoxIcon.Question
        ElseIf sender Is Button4 Then
            buttons = MessageBoxButtons.YesNoCancel
            icon = MessageBoxIcon.Exclamation
        ElseIf sender Is Button5 Then
            buttons = MessageBoxButtons.YesNoCancel
            icon = MessageBoxIcon.Stop
            ' blnLarge is passed as the last argument of every Show call below.
            blnLarge = True
        Else
            ' Button6 uses Button5's settings but keeps Enable off for all eight Show calls.
            MsgBoxClass.Enable = False
            buttons = MessageBoxButtons.YesNoCancel
            icon = MessageBoxIcon.Stop
            blnLarge = True
        End If


        ' The first line has 10 digits. The second line has 20 groups of ten, giving 200
        ' half-width digits with no break.
        msg = "1234567890" & vbCrLf & "1234567890" & _
                     "1234567890" & "1234567890" & _
                     "1234567890" & "1234567890" & _
                     "1234567890" & "1234567890" & _
                     "1234567890" & "1234567890" & _
                     "1234567890" & "1234567890" & _
                     "1234567890" & "1234567890" & _
                     "1234567890" & "1234567890" & _
                     "1234567890" & "1234567890" & _
                     "1234567890" & "1234567890" & _
                     "1234567890"
        ' All eight calls share the title, default button, 0 argument and size flag, so only the
        ' text changes between dialogs.
        MsgBoxClass.Show(msg, "タイトル", buttons, icon, MessageBoxDefaultButton.Button1, 0, blnLarge)

        ' The first line has 10 full-width digits, then 9 groups give 90 full-width digits.
        msg = "１２３４５６７８９０" & vbCrLf & "１２３４５６７８９０" & _
                     "１２３４５６７８９０" & "１２３４５６７８９０" & _
                     "１２３４５６７８９０" & "１２３４５６７８９０" & _
                     "１２３４５６７８９０" & "１２３４５６７８９０" & _
                     "１２３４５６７８９０" & "１２３４５６７８９０"
        MsgBoxClass.Show(msg, "タイトル", buttons, icon, MessageBoxDefaultButton.Button1, 0, blnLarge)

        ' The first line has 14 letters, then 8 full alphabets give 208 letters.
        msg = "ABCDEFGHIJKLMN" & vbCrLf & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & _
                     "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & _
                     "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & _
                     "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & _
                     "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        MsgBoxClass.Show(msg, "タイトル", buttons, icon, MessageBoxDefaultButton.Button1, 0, blnLarge)

        msg = "ＡＢＣＤＥＦＧＨＩＪ" & vbCrLf & "ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ" & _
                     "ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ" & "ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ" & _
                     "ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ"
        MsgBoxClass.Show(msg, "タイトル", buttons, icon, MessageBoxDefaultButton.Button1, 0, blnLarge)

        msg = "ｱｲｳｴｵｶｷｸｹｺｻｼｽ" & vbCrLf & "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔｲﾕｴﾖﾗﾘﾙﾚﾛﾜﾝ" & _
                     "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔｲﾕｴﾖﾗﾘﾙﾚﾛﾜﾝ" & "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔｲﾕｴﾖﾗﾘﾙﾚﾛﾜﾝ" & _
                     "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔｲﾕｴﾖﾗﾘﾙﾚﾛﾜﾝ"
        MsgBoxClass.Show(msg, "タイトル", buttons, icon, MessageBoxDefaultButton.Button1, 0, blnLarge)

        msg = "アイウエオカキクケコ" & vbCrLf & "アイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤイユエヨワン" & _
                     "アイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤイユエヨワン"
        MsgBoxClass.Show(msg, "タイトル", buttons, icon, MessageBoxDefaultButton.Button1, 0, blnLarge)

        msg = "あいうえおかきくけこ" & vbCrLf & "あいうえおかきくけこさしすせそたちつてとなにぬねのはひふへほまみむめもやいゆえよわん" & _
                     "あいうえおかきくけこさしすせそたちつてとなにぬねのはひふへほまみむめもやいゆえよわん"
        MsgBoxClass.Show(msg, "タイトル", buttons, icon, MessageBoxDefaultButton.Button1, 0, blnLarge)

        msg = ""
        startChar = "亜"
        For offset = 0 To 99
            ' Asc gives the character's code in the system ANSI code page and Chr converts back,
            ' so offsets 0 to 99 yield 100 consecutive codes. The break after offset 9 gives a
            ' 10-character line and a 90-character line.
            msg &= Chr(Asc(startChar) + offset)
            If offset = 9 Then msg &= vbCrLf
        Next
        MsgBoxClass.Show(msg, "タイトル", buttons, icon, MessageBoxDefaultButton.Button1, 0, blnLarge)

        ' Runs for every button, so Enable ends True whichever case was taken.
        MsgBoxClass.Enable = True
    End Sub
End Class
