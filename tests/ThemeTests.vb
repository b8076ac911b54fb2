Imports Microsoft.Win32

''' <summary>The dark theme.</summary>
Public Class ThemeTests

    ''' <summary>
    ''' "Dark" as the seventh argument selects the theme, here with a capital letter and in
    ''' CancelTests in lower case.
    ''' </summary>
    <Fact>
    Public Sub DarkThemeShowsPictureButtonsThatFollowTheMouse()
        ' A model number from RStonePost makes this PC one with the banner, not the NPC layout.
        Dim folder As String = makeFolder()
        File.WriteAllText(Path.Combine(folder, "RStone.ini"), "[Info]" & vbCrLf & "ModelNumber=AB12" & vbCrLf)
        ' RStonePost points at that file, and the key is removed in Finally.
        setRegistryValue(Registry.Users, hpqwareKey, "RStonePost", Path.Combine(folder, "RStone.ini"))
        Dim form As feedbackpro04 = openForm("HPTCE", "1", "help", "os=linux", "ctx", "3", "Dark")
        Try
            Assert.Equal(Color.FromArgb(73, 73, 74), form.BackColor)
            Assert.False(form.btnSubmit.Visible)
            Assert.False(form.btnCancel.Visible)
            ' The dark theme replaces both buttons with picture buttons.
            Assert.True(form.picBtnSubmit.Visible)
            Assert.True(form.picBtnCancel.Visible)
            ' A Region on the group box means it is drawn with a shape rather than its plain
            ' rectangle.
            Assert.NotNull(form.grpBox2.Region)
            ' With no answer yet, Submit shows its greyed picture.
            Assert.True(samePicture(Global.com.hp.cpc.asl.My.Resources.Resources.SubmitButton_greyed, form.picBtnSubmit.Image))

            form.optionNo1.PerformClick()
            ' Choosing an answer switches Submit to its normal picture, and the mouse then moves
            ' it to the selected one.
            Assert.True(samePicture(Global.com.hp.cpc.asl.My.Resources.Resources.SubmitButton, form.picBtnSubmit.Image))
            raise(form.picBtnSubmit, "OnMouseEnter", EventArgs.Empty)
            Assert.True(samePicture(Global.com.hp.cpc.asl.My.Resources.Resources.SubmitButton_selected, form.picBtnSubmit.Image))
            ' A press at 5,5, inside the picture, is expected to show the pressed Cancel image.
            raise(form.picBtnCancel, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Assert.True(samePicture(Global.com.hp.cpc.asl.My.Resources.Resources.CancelButton_pressed, form.picBtnCancel.Image))
        Finally
            form.Close()
            deleteRegistryKey(Registry.Users, hpqwareKey)
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
