''' <summary>The privacy statement popup.</summary>
Public Class PrivacyTests

    ''' <summary>
    ''' Three ways the popup can be hidden, each checked after the same opening click.
    ''' </summary>
    <Theory>
    <InlineData("escape")>
    <InlineData("close picture")>
    <InlineData("leaving the online link")>
    Public Sub TheLinkOpensThePopupUnderItAndEachWayHidesIt(ByVal way As String)
        Dim form As feedbackpro04 = openForm("HPTCE", "1", "help", "locale=en-US", "ctx", "3")
        Try
            Dim link As LinkLabel = form.lblHPPrivacyStatement
            ' A click on the start of the link text.
            Dim click As New MouseEventArgs(MouseButtons.Left, 1, 4, link.Height \ 2, 0)
            raise(link, "OnMouseDown", click)
            raise(link, "OnMouseUp", click)
            Dim popup As Form = form.OwnedForms(0)
            Assert.True(popup.Visible)
            ' Under the link, centred on it, give or take the window frame.
            Dim linkOnScreen As Point = form.PointToScreen(link.Location)
            ' The frame size, outer height minus client height, is the tolerance for both position
            ' checks.
            Dim frame As Integer = form.Height - form.ClientSize.Height
            Assert.InRange(popup.Top - linkOnScreen.Y, 0, frame)
            ' Centres are compared: a link at screen X 100 with width 80 has its centre at 140, so
            ' a popup 200 wide passes with Left 40, a difference of 0.
            Assert.InRange(popup.Left + popup.Width \ 2 - (linkOnScreen.X + link.Width \ 2), -frame, frame)
            Assert.Equal("Read the full HP privacy statement online" & vbNewLine, popup.Controls("lblOnlineLink").Text)

            Select Case way
                Case "escape"
                    ' Escape comes as a KeyPress character here, while the main form handles it in
                    ' key-down.
                    raise(popup, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Escape)))
                Case "close picture"
                    raise(popup.Controls("PictureBox1"), "OnClick", EventArgs.Empty)
                Case Else
                    ' Focus leaving the online link is enough to hide the popup.
                    raise(popup.Controls("lblOnlineLink"), "OnLostFocus", EventArgs.Empty)
            End Select
            Assert.False(popup.Visible)
        Finally
            form.Close()
        End Try
    End Sub

End Class
