''' <summary>Each way of cancelling closes the window and writes nothing.</summary>
Public Class CancelTests

    ''' <summary>
    ''' Each case closes the form a different way: the Cancel button, Escape handled by the form's
    ''' key-down, or a click on the picture button that only the dark theme shows, so that row opens
    ''' the form with "dark".
    ''' </summary>
    <Theory>
    <InlineData("button")>
    <InlineData("escape")>
    <InlineData("dark picture")>
    Public Sub CancelClosesWithoutWritingAFile(ByVal way As String)
        ' The existing .cee files are listed first, so any file written by cancelling makes the
        ' later comparison fail.
        Dim before As String() = ceeFiles()
        Dim form As feedbackpro04 = openForm("HPTCE", "1", "help", "os=linux", "ctx", "3", If(way = "dark picture", "dark", "classic"))
        form.optionyes1.PerformClick()
        Select Case way
            Case "button"
                form.btnCancel.PerformClick()
            Case "escape"
                raise(form, "OnKeyDown", New KeyEventArgs(Keys.Escape))
            Case Else
                raise(form.picBtnCancel, "OnClick", EventArgs.Empty)
        End Select

        Assert.True(form.IsDisposed)
        Assert.Equal(before, ceeFiles())
    End Sub

End Class
