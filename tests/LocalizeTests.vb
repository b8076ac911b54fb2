Imports System.Globalization

''' <summary>The texts follow the locale and the text files beside the program.</summary>
Public Class LocalizeTests
    Implements IDisposable

    ''' <summary>
    ''' The working directory before the test, put back in Dispose because the constructor changes
    ''' it.
    ''' </summary>
    Private ReadOnly programFolder As String = Environment.CurrentDirectory
    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own empty folder from
    ''' makeFolder.
    ''' </summary>
    Private ReadOnly textFolder As String = makeFolder()

    Public Sub New()
        ' The program takes its text files from the folder it runs in.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CFUIText.xml"), Path.Combine(textFolder, "CFUIText.xml"))
        ' The product file for "help" carries only the French heading and one privacy text; every
        ' other entry is expected from CFUIText.xml or the built-in defaults.
        File.WriteAllText(Path.Combine(textFolder, "CFUIText_help.xml"),
            "<CFUIText><loc_heading><fr-FR>Cela vous a-t-il aidé ?</fr-FR></loc_heading>" &
            "<loc_privacy_statement_2><fr-FR>rubrique d'aide</fr-FR></loc_privacy_statement_2></CFUIText>")
        ' From here on the program resolves its text files in the test folder.
        Environment.CurrentDirectory = textFolder
    End Sub

    <Fact>
    Public Sub ProductTextsForTheGivenLocaleWithDefaultsForMissingEntries()
        ' Feedback type 2 with product "help" selects CFUIText_help.xml; the key is written
        ' "Locale" here and "locale" elsewhere, so both spellings are expected to pick the locale.
        Dim form As feedbackpro04 = openForm("HPTCE", "2", "help", "os=linux;Locale=fr-FR", "ctx", "3")
        Try
            Assert.Equal("Cela vous a-t-il aidé ?", form.lblQuestion.Text)
            ' No file has a French entry for this option, so the English default stays.
            Assert.Equal("Other", form.optionNo5.Text)
            ' No thank-you entry: the line hides and the controls below it move up.
            Assert.False(form.lblThankYou.Visible)
            ' The exact top pins that the space of the hidden line is taken back.
            Assert.Equal(88, form.lblQuestion.Top)
            ' The privacy popup is the form's first owned form; its text takes the French product
            ' entry.
            Assert.Contains("rubrique d'aide", form.OwnedForms(0).Controls("lblPrivacy").Text)
            Assert.Equal(RightToLeft.No, form.RightToLeft)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WithoutALocaleTheUiLanguageIsTakenAndWithoutThatEnglish()
        ' The UI culture belongs to the thread and later tests run on it, so it is restored in
        ' Finally.
        Dim uiCulture As CultureInfo = CultureInfo.CurrentUICulture
        Try
            CultureInfo.CurrentUICulture = New CultureInfo("fr-FR")
            Dim form As feedbackpro04 = openForm("HPTCE", "2", "help", "os=linux", "ctx", "3")
            Assert.Equal("Cela vous a-t-il aidé ?", form.lblQuestion.Text)
            ' The locale came from the UI language rather than the argument line, which the form
            ' marks with isMUINeeded.
            Assert.True(form.isMUINeeded)
            form.Close()

            ' The invariant culture has an empty name, so checkMUI.GetMUILocale throws and the
            ' form is expected to keep en-US.
            CultureInfo.CurrentUICulture = CultureInfo.InvariantCulture
            form = openForm("HPTCE", "2", "help", "os=linux", "ctx", "3")
            Assert.Equal("en-US", form.localeId)
            Assert.False(form.isMUINeeded)
            form.Close()
        Finally
            CultureInfo.CurrentUICulture = uiCulture
        End Try
    End Sub

    ''' <summary>
    ''' Type 1 takes the common texts, which have a thank-you entry, unlike the type 2 case above.
    ''' </summary>
    <Fact>
    Public Sub FeedbackTypeOneTakesTheCommonTextsWithTheThankYouLine()
        Dim form As feedbackpro04 = openForm("HPTCE", "1", "help", "locale=en-US", "ctx", "3")
        Try
            Assert.Equal("Was this helpful?", form.lblQuestion.Text)
            Assert.True(form.lblThankYou.Visible)
            Assert.Equal("Thank you for sending feedback to HP", form.lblThankYou.Text)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ArabicLaysTheWindowAndThePopupOutRightToLeft()
        Dim form As feedbackpro04 = openForm("HPTCE", "1", "help", "locale=ar-SA", "ctx", "3")
        Try
            Assert.Equal(RightToLeft.Yes, form.RightToLeft)
            Assert.True(form.RightToLeftLayout)
            ' In the mirrored layout the Submit panel is expected to dock on the left.
            Assert.Equal(DockStyle.Left, form.submitBtnInnerPanel.Dock)
            ' The popup is shown so that its own direction is checked as laid out.
            form.OwnedForms(0).Show()
            Assert.Equal(RightToLeft.Yes, form.OwnedForms(0).RightToLeft)
        Finally
            form.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs after each test, putting the working directory back before its folder is removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = programFolder
        Directory.Delete(textFolder, True)
    End Sub

End Class
