Imports NonMsgNet
Imports Xunit

Public Class Form1Tests
    ''' <summary>
    ''' Each row gives a Form1 button name, whether the boxes should come from the NonMsgNet
    ''' assembly, a SystemIcons property name (Nothing for no icon), and the expected button texts
    ''' joined by "|".
    ''' </summary>
    <Theory>
    <InlineData("Button1", True, Nothing, "OK")>
    <InlineData("Button2", True, "Information", "OK")>
    <InlineData("Button3", True, "Question", "OK|キャンセル")>
    <InlineData("Button4", True, "Exclamation", "はい|いいえ|キャンセル")>
    <InlineData("Button5", True, "Hand", "はい|いいえ|キャンセル|ヘルプ")>
    <InlineData("Button6", False, Nothing, "Yes|No|Cancel|Help")>
    Public Sub Button_ShowsEightBoxes_WithItsIconAndButtons(buttonName As String, addOn As Boolean, systemIcon As String, buttonTexts As String)
        Using mainForm As New VbNetAp.Form1()
            ' The form is shown first, because PerformClick does nothing on a button that cannot
            ' be selected.
            mainForm.Show()
            Dim boxes As List(Of Box) = Box.Answer(AddressOf CType(mainForm.Controls(buttonName), Button).PerformClick)

            Assert.Equal(8, boxes.Count)
            ' The icon is found by reflection, so "Hand" yields SystemIcons.Hand.
            Dim expectedIcon As Icon = If(systemIcon Is Nothing, Nothing, CType(GetType(SystemIcons).GetProperty(systemIcon).GetValue(Nothing), Icon))
            For Each shown As Box In boxes
                Assert.Equal(addOn, shown.AddOn)
                Assert.Equal("タイトル", shown.Caption)
                ' Icons are compared as PNG bytes, and when no icon is expected both sides are
                ' Nothing.
                Assert.Equal(Box.Png(If(expectedIcon Is Nothing, Nothing, expectedIcon.ToBitmap())), shown.Icon)
                Assert.Equal(buttonTexts, String.Join("|", shown.Buttons))
            Next
            If addOn Then
                ' Lines the box wraps are joined again: the counts are of the texts that Form1 gives.
                Dim first As String() = boxes(0).Text.Split(New Char() {ControlChars.Lf}, 2)
                Assert.Equal("1234567890", first(0))
                ' The first box's text is ten characters, a line feed, then 200 characters.
                Assert.Equal(200, first(1).Replace(vbLf, "").Length)
                Dim last As String() = boxes(7).Text.Split(New Char() {ControlChars.Lf}, 2)
                Assert.Equal(10, last(0).Length)
                Assert.Equal(90, last(1).Replace(vbLf, "").Length)
            End If
            ' MsgBoxClass.Enable is still True once all eight boxes have been answered.
            Assert.True(MsgBoxClass.Enable)
        End Using
    End Sub
End Class
