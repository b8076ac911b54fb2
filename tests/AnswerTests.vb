''' <summary>The two sides clear each other, and Submit follows the answers.</summary>
Public Class AnswerTests

    <Fact>
    Public Sub ChoosingOneSideClearsTheOtherAndSubmitFollowsTheAnswer()
        Dim form As feedbackpro04 = openForm("HPTCE", "1", "help", "locale=en-US", "ctx", "3")
        Try
            Assert.False(form.btnSubmit.Enabled)

            form.txtNoComment.Text = "slow"
            Assert.True(form.btnSubmit.Enabled)

            form.optionyes1.PerformClick()
            Assert.True(form.optionyes1.Checked)
            Assert.Equal("", form.txtNoComment.Text)
            Assert.Equal("slow", form.txtNoComment.Tag)
            Assert.True(form.btnSubmit.Enabled)

            ' Back to the No side: the Yes option clears and the parked text returns.
            form.txtNoComment.Focus()
            Application.DoEvents()
            Assert.False(form.optionyes1.Checked)
            Assert.Equal("slow", form.txtNoComment.Text)

            form.txtNoComment.Text = ""
            Assert.False(form.btnSubmit.Enabled)
        Finally
            form.Close()
        End Try
    End Sub

End Class
