''' <summary>
''' Starts from the photo list, adds an unreadable file through the file dialog, and continues to
''' the options twice. Each processing attempt must end in one message naming the file and then
''' return to the list, so that the second Continue works again. The run ends when the list window
''' is closed.
''' </summary>
Public Class SelectionTests

    <Fact>
    Public Sub AddedPhotoGoesToOptionsAndWithoutResultBackToTheListAgain()
        FreshSettings()
        FreshFolders()
        Dim bad As String = NotAPicture()
        Dim listed As String() = Nothing
        Dim run As New Driver
        run.Window(Of FrmSelectObject)(Sub(f) f.BtnAdd.PerformClick()) _
           .Window(Of Form)(Sub(f)
                                ' The file dialog: its name box takes the full path, then Open.
                                f.Controls.Cast(Of Control).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = bad
                                CType(f.AcceptButton, Button).PerformClick()
                            End Sub, Function(f) f.Text = "写真を選択") _
           .Window(Of FrmSelectObject)(Sub(f)
                                           listed = f.ListBox1.Items.Cast(Of String).ToArray()
                                           f.BtnContinue.PerformClick()
                                       End Sub) _
           .Window(Of FrmOption)(Sub(f) f.BtnContinue.PerformClick()) _
           .Message() _
           .Window(Of FrmSelectObject)(Sub(f) f.BtnContinue.PerformClick()) _
           .Window(Of FrmOption)(Sub(f) f.BtnContinue.PerformClick()) _
           .Message() _
           .Window(Of FrmSelectObject)(Sub(f) f.Close())
        ' Shows the default FrmSelectObject, as the program does at start.
        run.Run(Sub() My.MyProject.Forms.FrmSelectObject.ShowDialog())

        Assert.Equal({bad}, listed)
        ' The second try processes the list again instead of waiting on the first run's window.
        Assert.Equal(2, run.Messages.Count)
        Assert.All(run.Messages, Sub(m) Assert.Contains(bad, m))
    End Sub
End Class
