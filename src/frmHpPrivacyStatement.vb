''' <summary>
''' Popup owned by a feedbackpro04 form that shows a privacy statement and opens a localized online
''' copy. Every handler casts Me.Owner to feedbackpro04, so the form must be shown with that owner
''' set. Escape, a PictureBox1 click or the link losing focus hide it rather than close it.
''' </summary>
Public Class frmHpPrivacyStatement
    Private Sub frmHpPrivacyStatement_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview lets the form see Escape from child controls.
        If e.KeyChar() = ChrW(Keys.Escape) Then
            Me.Hide()
        End If
    End Sub

    Private Sub frmHpPrivacyStatement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myOwner As feedbackpro04 = Me.Owner
        ' As in the owner's Load: Mono misplaces LinkLabel text that is not aligned top left.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then lblOnlineLink.TextAlign = ContentAlignment.TopLeft

        ' Only the first two letters of localeId are tested; Arabic and Hebrew mirror the layout.
        If myOwner.localeId.ToLower.StartsWith("ar") Or myOwner.localeId.ToLower.StartsWith("he") Then
            Me.RightToLeft = Windows.Forms.RightToLeft.Yes
            Me.RightToLeftLayout = True
        End If

    End Sub
    Public Sub positionPopup()

        Dim myOwner As feedbackpro04 = Me.Owner
        ' Centres the popup horizontally over the owner's lblHPPrivacyStatement; the owner's outer
        ' minus client height adds the title bar and border so the top lines up with the label.
        Me.SetDesktopLocation(myOwner.Location.X + myOwner.lblHPPrivacyStatement.Location.X - (Me.Width - myOwner.lblHPPrivacyStatement.Width) / 2, _
            myOwner.Location.Y + (myOwner.Size().Height - myOwner.ClientSize().Height) + myOwner.lblHPPrivacyStatement.Location.Y)

    End Sub

    Private Sub lblOnlineLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOnlineLink.LinkClicked

        Dim myOwner As feedbackpro04 = Me.Owner
        Dim langCountryLocal As String = myOwner.localeId

        ' Takes the language-country code from checkMUI instead of localeId.
        If myOwner.isMUINeeded = True Then
            'As of 0.9.6.4 we allow mui in non-english OS's but we need to get the langCountry.
            langCountryLocal = myOwner.checkMUI.GetLangCountryCode
            myOwner.debugMessage("langCountry from MUI is: " & langCountryLocal, False)
        End If

        ' Expects a code like "en-gb": text from index 3 is the country, the first two letters the
        ' language; a code under three characters makes Substring throw.
        Dim country As String = langCountryLocal.Substring(3).ToLower
        Dim language As String = langCountryLocal.Substring(0, 2).ToLower

        ' These remaps shape the URL path, e.g. "ar-sa" yields country "emea_middle_east" and
        ' language "en".
        If country = "gb" Then
            'handle the uk case
            country = "uk"
        End If

        If country = "sa" Then
            country = "emea_middle_east"
        End If

        If country = "sl" Then
            country = "si"
        End If

        If country = "fl" Then
            country = "fi"
        End If

        If language = "ar" Then
            language = "en"
        End If

        If language = "nb" Then
            language = "no"
        End If

        System.Diagnostics.Process.Start("http://legal.example/country/" & country & "/" & language & "/privacy.html")

    End Sub

    ''' <summary>
    ''' Hides the popup once focus leaves the link.
    ''' </summary>
    Private Sub lblOnlineLink_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOnlineLink.LostFocus
        Me.Hide()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub
End Class
