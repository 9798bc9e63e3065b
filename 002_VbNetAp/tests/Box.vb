Imports System.IO

''' <summary>
''' What a test read off one open modal box.
''' </summary>
Public Class Box
    Public AddOn As Boolean
    Public Caption As String
    Public Text As String
    Public Icon As Byte()
    Public Buttons As String()

    ''' <summary>
    ''' Runs show while a timer answers each modal box that opens: it reads the box, then clicks its
    ''' first button. Returns the boxes in the order they were answered.
    ''' </summary>
    Public Shared Function Answer(show As Action) As List(Of Box)
        Dim boxes As New List(Of Box)
        Using answerTimer As New Timer()
            answerTimer.Interval = 100
            AddHandler answerTimer.Tick, Sub()
                                             Dim openForm As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None)
                                             If openForm Is Nothing Then Return
                                             Dim textLabel As Label = openForm.Controls.OfType(Of Label)().FirstOrDefault()
                                             Dim iconBox As PictureBox = openForm.Controls.OfType(Of PictureBox)().FirstOrDefault()
                                             Dim buttons As List(Of Button) = openForm.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).ToList()
                                             boxes.Add(New Box With {
                                                 .AddOn = openForm.GetType().Assembly Is GetType(NonMsgNet.MsgBoxClass).Assembly,
                                                 .Caption = openForm.Text,
                                                 .Text = If(textLabel Is Nothing, Nothing, textLabel.Text),
                                                 .Icon = Png(If(iconBox Is Nothing, Nothing, iconBox.Image)),
                                                 .Buttons = buttons.Select(Function(b) b.Text).ToArray()})
                                             buttons(0).PerformClick()
                                         End Sub
            answerTimer.Start()
            show()
        End Using
        Return boxes
    End Function

    ''' <summary>
    ''' The image as PNG bytes, to compare two images; Nothing for none.
    ''' </summary>
    Public Shared Function Png(image As Image) As Byte()
        If image Is Nothing Then Return Nothing
        Using stream As New MemoryStream()
            image.Save(stream, Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function
End Class
