' Presents a one-question feedback form, launched with at least six command-line arguments, and
' saves the answer as a payload file for a separate collector program. Load checks the arguments,
' reads a debug flag and the machine's manufacturer and model, and copies the URI-decoded
' arguments into saveData. It then runs localizeUI before themeUI, because the theme pass reads
' the visibility and positions that the localization pass has already set. Radio-button,
' comment-box and focus handlers keep the Yes and No sides apart and switch the submit controls on
' or off through enableSubmitButton. Submit builds the answer string, adds model number and UTC
' time, saves saveData as XML, renames the file after its CRC32 and starts the collector named in
' the registry, while debugMessage is the shared logger that writes only when the registry debug
' flag is set.
Imports Microsoft.Win32
Imports System.IO
Imports System.Xml
Imports com.hp.btb.cee.util
Imports Microsoft.JScript

Public Class feedbackpro04

    ''' <summary>
    ''' Set once in Load from the registry; while it is False, debugMessage ignores every call, so
    ''' errors caught elsewhere leave no trace.
    ''' </summary>
    Private isDebug As Boolean = False
    ''' <summary>
    ''' Opened lazily by debugMessage and closed again after each write, so between calls it is
    ''' normally Nothing.
    ''' </summary>
    Private logFile As StreamWriter
    ''' <summary>
    ''' Default brand tag. Load replaces it when the manufacturer or model text matches, submit
    ''' appends it to pcTargetId, and localizeUI uses it to blank the banner title.
    ''' </summary>
    Private pcBrand As String = "hp"
    ''' <summary>
    ''' Load fills this payload from the command line and submit completes and saves it; localizeUI
    ''' also parses its pcTargetId for a locale.
    ''' </summary>
    Public saveData As New payload
    Public modelInfo As String = ""
    ''' <summary>
    ''' Fallback locale, kept when pcTargetId names none and the MUI lookup throws;
    ''' getLocalizedEntry builds its XPath from this value.
    ''' </summary>
    Public localeId As String = "en-US"
    Public isMUINeeded As Boolean = False
    Private privacyForm As frmHpPrivacyStatement
    Public checkMUI As New checkMUI
    ''' <summary>
    ''' Set from the optional seventh argument, lowercased; only the value "dark" changes layout or
    ''' painting, and any other value keeps the designer look.
    ''' </summary>
    Private uiTheme As String = "classic"
    ''' <summary>
    ''' Overwritten both by themeUI (dark theme only) and by submit, each time according to whether
    ''' the CPC model lookup came back empty.
    ''' </summary>
    Private isNPC As Boolean = False

    Private Declare Ansi Function GetLocaleInfoEx Lib "KERNEL32.DLL" (ByVal lpLocaleName As String, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer

    ''' <summary>
    ''' Handles both the standard button and the picture button used by the dark theme. Hiding first
    ''' takes the form out of view while the file work runs, and the Close at the end runs on every
    ''' path, including after a caught error.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles btnSubmit.Click, picBtnSubmit.Click
        Me.Hide()

        Try
            'Build the SDP data path under the application data folder and write the payload file
            Dim sdpAppDataPath As String
            ' Per-user roaming folder built from the application's company and product names plus
            ' a fixed subpath; both the payload file and its renamed copy live here.
            sdpAppDataPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\" + Application.CompanyName + "\" + Application.ProductName + "\1.0.0.0\cee"

            ' If the folder can't be created, the error is logged and the form closes without
            ' saving anything.
            If Not Directory.Exists(sdpAppDataPath) Then
                Try
                    System.IO.Directory.CreateDirectory(sdpAppDataPath)
                Catch ex As Exception
                    debugMessage(sdpAppDataPath & ": " & ex.Message)
                    Me.Close()
                    Exit Sub
                End Try
            End If

            sdpAppDataPath += "\"

            ' Appended once per submit, so pcTargetId becomes the passed value followed by
            ' ";Brand=" and pcBrand, for example "id=7;Brand=" plus the brand string.
            saveData.pcTargetId = saveData.pcTargetId & ";Brand=" & pcBrand

            ' hh is the 12-hour clock in .NET custom formats, so a submit at 14:05:09 yields
            ' HPCF020509.xml; the name is only temporary because the file is renamed after saving.
            Dim cfCeeFile As String = "HPCF" + Format(Now(), "hhmmss") + ".xml"

            ' The Yes side is tested first, and because disableYes and disableNo clear the
            ' opposite side, normally only one branch has content. Examples: optionNo3 gives
            ' "mainOption=2;subOption=3;" and optionyes1 gives "mainOption=1;subOption=1;", while
            ' optionNo5, or a comment with no option, appends nothing after "subOption=". With
            ' neither side selected the string stays "mainOption=" and no comment is stored.
            Dim answer As String = "mainOption="

            If isYesSelected() Then
                answer = answer & "1;subOption="
                If optionyes1.Checked Then
                    answer = answer & "1;"
                ElseIf optionyes2.Checked Then
                    answer = answer & "2;"
                End If
                saveData.comments = txtYesComment.Text
            ElseIf isNoSelected() Then
                answer = answer & "2;subOption="
                If optionNo1.Checked Then
                    answer = answer & "1;"
                ElseIf optionNo2.Checked Then
                    answer = answer & "2;"
                ElseIf optionNo3.Checked Then
                    answer = answer & "3;"
                ElseIf optionNo4.Checked Then
                    answer = answer & "4;"
                End If
                saveData.comments = txtNoComment.Text
            End If

            saveData.questionaireInfo = answer

            ' The CPC lookup reads an INI file named in the user registry. Only when it returns an
            ' empty string is the NPC lookup tried from a system-info XML, and isNPC is then set.
            Try
                saveData.modelNumber = getModelNumberForCPC()
                If saveData.modelNumber = "" Then
                    saveData.modelNumber = getModelNumberForNPC()
                    isNPC = True
                End If
            Catch ex As Exception
                debugMessage("Error getting model number" & ex.Message)
            End Try

            ' Invariant culture keeps the slashes and colons fixed whatever the user's regional
            ' settings are; the result is month/day/year, then 24-hour time, then the literal UTC.
            saveData.dateCollected = Now().ToUniversalTime.ToString("MM/dd/yyyy HH:mm:ss UTC", Globalization.CultureInfo.InvariantCulture)

            ' save must finish before the CRC step opens the same file.
            saveData.save(sdpAppDataPath & cfCeeFile)


            ' The checksum covers the exact bytes just saved. Closing the reader also closes the
            ' FileStream, and that has to happen before File.Move, which would otherwise hit the
            ' open handle. The final name is the CRC value in decimal followed by .cee, so
            ' identical payloads give the same name; File.Move throws if that file already exists,
            ' and the outer catch logs it.
            Dim crc As CRC32Util = New CRC32Util()
            Dim crcValue As Long
            Dim fs As FileStream = New FileStream(sdpAppDataPath & cfCeeFile, FileMode.Open)
            Dim br As BinaryReader = New BinaryReader(fs)
            crcValue = crc.getCRC32(br.ReadBytes(fs.Length))
            br.Close()
            IO.File.Move(sdpAppDataPath & cfCeeFile, sdpAppDataPath & crcValue.ToString & ".cee")

            ' Started only after the .cee file exists, so the collector can find it.
            callCeement()
        Catch ex As Exception
            ' The popup flag also shows a message box, but only when debugging is enabled.
            debugMessage("Error in submit: " & ex.Message, True)
        End Try

        Me.Close()

    End Sub

    ''' <summary>
    ''' Looks up the collector's path in the machine registry, first in the native view and then in
    ''' the Wow6432Node mirror used by 32-bit registrations. It expands any %VARIABLES% in the path
    ''' and starts the program in a hidden window with a fixed argument. A missing key is logged and
    ''' skipped; a missing CeePath value leaves an empty path, so Process.Start throws and the error
    ''' is logged.
    ''' </summary>
    Private Sub callCeement()
        Try
            Dim sdpRegKey = Registry.LocalMachine.OpenSubKey("Software\VELVITO-CALMELIX\SDPApp", False)
            If sdpRegKey Is Nothing Then
                'Check the Wow6432Node - in case this is asl in Wow
                sdpRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Wow6432Node\VELVITO-CALMELIX\SDPApp", False)
            End If

            If sdpRegKey Is Nothing Then
                debugMessage("ceement key non existant")
                Exit Sub
            End If

            Dim ceementPath As String = sdpRegKey.GetValue("CeePath", "", RegistryValueOptions.None)
            Dim startInfo = New ProcessStartInfo(Environment.ExpandEnvironmentVariables(ceementPath))
            startInfo.WindowStyle = ProcessWindowStyle.Hidden
            startInfo.Arguments = "CFASL"
            Process.Start(startInfo)

        Catch ex As Exception
            debugMessage("Error calling Ceement: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the owned privacy popup, then calls its positioning method once the popup is visible.
    ''' </summary>
    Private Sub lblHpPrivacyStatement_LinkClicked(ByVal sender As Object, _
                                                  ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHPPrivacyStatement.LinkClicked
        privacyForm.Show()
        privacyForm.positionPopup()

    End Sub

    ''' <summary>
    ''' Static keeps firstTime across calls, so focus moves to the Yes comment box only on the first
    ''' activation, not each time the user returns to the window. That focus runs
    ''' txtYesComment_GotFocus, which leaves submit disabled while nothing is chosen.
    ''' </summary>
    Private Sub feedbackpro04_Activated(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) Handles Me.Activated
        Static firstTime As Boolean = True
        If firstTime Then
            txtYesComment.Focus()
            firstTime = False
        End If
    End Sub

    ''' <summary>
    ''' Closes a log writer left open and ignores any error; debugMessage normally closes the writer
    ''' itself after each write.
    ''' </summary>
    Private Sub feedbackpro04_FormClosing(ByVal sender As Object, _
                                          ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not logFile Is Nothing Then
            Try
                logFile.Close()
            Catch ex As Exception
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Escape is routed to the cancel handler, which closes the form without saving.
    ''' </summary>
    Private Sub feedbackpro04_KeyDown(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            btnCancel_Click(Me, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Fewer than six arguments, or a first argument other than the fixed token, ends the whole
    ''' process with End before any UI is shown.
    ''' </summary>
    Private Sub feedbackpro04_Load(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles MyBase.Load

        If My.Application.CommandLineArgs.Count() < 6 Then End

        Dim param As String = My.Application.CommandLineArgs.Item(0)

        If param <> "HPTCE" Then End

        Try
            ' Reads the debug flag from the vendor key, in the native view and then under
            ' Wow6432Node. VB converts the stored value to Boolean, so text such as "True" or a
            ' nonzero number turns debugging on; anything it can't convert throws, the error is
            ' swallowed and debugging stays off.
            Dim hpcfRegKey = Registry.LocalMachine.OpenSubKey("Software\Velvito-Calmelix\HPActiveSupport\HPCF", False)
            If hpcfRegKey Is Nothing Then
                'Check the Wow6432Node - in case this is asl in Wow
                hpcfRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Wow6432Node\Velvito-Calmelix\HPActiveSupport\HPCF", False)
            End If

            If Not hpcfRegKey Is Nothing Then
                isDebug = hpcfRegKey.GetValue("debug", "False")
            End If
        Catch ex As Exception
        End Try

        'Set the back color of the label element to transparent so it blends into the banner
        lblTitle.BackColor = Color.Transparent
        ' Making the title a child of the logo picture lets its transparent background show the
        ' banner instead of the form.
        picLogo.Controls.Add(lblTitle)

        'Set the back color of the label elements according to the back color of its parent
        lblQuestion.BackColor = Color.Transparent
        lblHPPrivacyStatement.BackColor = Color.Transparent
        ' Mono draws and hit-tests LinkLabel text in the right place only when it is aligned top
        ' left, so there the link keeps to the left edge of its box.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then lblHPPrivacyStatement.TextAlign = ContentAlignment.TopLeft

        'Instance of the hp privacy popup
        privacyForm = New frmHpPrivacyStatement
        ' Owner is set so the popup stays above this form and closes with it.
        privacyForm.Owner = Me

        Dim pcMfg As String = ""

        Try
            ' WMI lookup of this machine's Win32_ComputerSystem instance; if it fails, pcMfg and
            ' modelInfo stay empty and the default brand is kept.
            Dim win32_cs = New Management.ManagementObject("Win32_ComputerSystem.Name=""" & My.Computer.Name & """")
            pcMfg = win32_cs.Item("Manufacturer").ToString()
            modelInfo = win32_cs.Item("Model").ToString()

        Catch ex As Exception
            debugMessage("Error obtaining info from win32_computersystem: " & ex.Message)
        End Try

        'Find out if a solvorix PC
        If pcMfg.ToLower.Contains("presario") Then
            picLogo.Image = My.Resources.banner_red
            pcBrand = "solvorix"
        ElseIf modelInfo.ToLower.Contains("presario") Then
            picLogo.Image = My.Resources.banner_red
            pcBrand = "solvorix"
        End If

        ' Arguments 1 to 5 map, in fixed order, to feedback type, source id, target id, context id
        ' and revision; each one is URI-decoded and trimmed. localizeUI depends on feedbackType,
        ' sourceId and pcTargetId being set here first.
        saveData.feedbackType = GlobalObject.decodeURI(My.Application.CommandLineArgs.Item(1)).Trim()
        saveData.sourceId = GlobalObject.decodeURI(My.Application.CommandLineArgs.Item(2)).Trim()
        saveData.pcTargetId = GlobalObject.decodeURI(My.Application.CommandLineArgs.Item(3)).Trim()
        saveData.contextId = GlobalObject.decodeURI(My.Application.CommandLineArgs.Item(4)).Trim()
        saveData.contextRevision = GlobalObject.decodeURI(My.Application.CommandLineArgs.Item(5)).Trim()

        ' The optional seventh argument selects the theme.
        If My.Application.CommandLineArgs.Count > 6 Then
            uiTheme = GlobalObject.decodeURI(My.Application.CommandLineArgs.Item(6)).Trim().ToLower()
        End If

        ' localizeUI must run before themeUI. It may hide the thank-you text and shift controls;
        ' themeUI then adds its own shift and checks lblThankYou.Visible to decide the extra
        ' height.
        Me.Hide()
        localizeUI()
        themeUI()

        ' After showing the form, submit stays off until an option is picked or a comment is
        ' typed.
        Me.Show()

        'Initially disable the submit button
        enableSubmitButton(False)

    End Sub

    ''' <summary>
    ''' Returns a closed path for a rectangle with corners rounded to roundRadius. The rectangle is
    ''' first shrunk by the radius on every side, and an arc of that radius is centred on each
    ''' corner of the shrunk rectangle, so the arcs reach the original edges. For rect (0,0,100,50)
    ''' and radius 15, the shrunk rectangle is (15,15,70,20) and the first arc is centred on
    ''' (84,34). Arcs run clockwise from 0 degrees: bottom-right, bottom-left, top-left, top-right,
    ''' and CloseFigure joins them with straight edges.
    ''' </summary>
    Public Function RoundRect(ByVal rect As Rectangle, ByVal roundRadius As Integer) As Drawing2D.GraphicsPath
        Dim newRect As Rectangle = Rectangle.Inflate(rect, -roundRadius, -roundRadius)

        'build the round rect as a path for later drawing
        Dim roundedRect As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        roundedRect.StartFigure()
        roundedRect.AddArc(RoundBounds(newRect.Right - 1, newRect.Bottom - 1, roundRadius), 0, 90)
        roundedRect.AddArc(RoundBounds(newRect.Left, newRect.Bottom - 1, roundRadius), 90, 90)
        roundedRect.AddArc(RoundBounds(newRect.Left, newRect.Top, roundRadius), 180, 90)
        roundedRect.AddArc(RoundBounds(newRect.Right - 1, newRect.Top, roundRadius), 270, 90)
        roundedRect.CloseFigure()
        Return roundedRect

    End Function

    ''' <summary>
    ''' Square of side 2*rounding centred on (x,y), the bounds AddArc needs for a circle of that
    ''' radius; for example (84,34,15) gives (69,19,30,30).
    ''' </summary>
    Private Function RoundBounds(ByVal x As Integer, ByVal y As Integer, ByVal rounding As Integer) As Rectangle
        Return New Rectangle(x - rounding, y - rounding, 2 * rounding, 2 * rounding)

    End Function

    ''' <summary>
    ''' Applies the dark theme and does nothing for any other uiTheme. It recolours the controls,
    ''' swaps the logo and makes the title one point larger in bold Arial Black. It moves every
    ''' top-level control except the logo, title and caption line up 16 pixels, clips both group
    ''' boxes to rounded regions, and replaces the standard buttons with picture buttons that carry
    ''' text labels.
    ''' </summary>
    Private Sub themeUI()
        Dim newFontFamily As FontFamily
        Dim newFontSize As Single

        'If uiTheme equals dark then the theme needs to change
        If uiTheme = "dark" Then
            Me.BackColor = Color.FromArgb(73, 73, 74)

            lblThankYou.ForeColor = Color.White
            lblQuestion.ForeColor = Color.White
            lblYes.ForeColor = Color.White
            lblNo.ForeColor = Color.White
            lblCommentsNo.ForeColor = Color.White
            lblCommentsYes.ForeColor = Color.White
            optionNo1.ForeColor = Color.White
            optionNo2.ForeColor = Color.White
            optionNo3.ForeColor = Color.White
            optionNo4.ForeColor = Color.White
            optionNo5.ForeColor = Color.White
            optionyes1.ForeColor = Color.White
            optionyes2.ForeColor = Color.White

            btnSubmit.ForeColor = Color.White
            btnCancel.ForeColor = Color.White

            btnSubmit.BackColor = Color.Black
            btnCancel.BackColor = Color.Black

            picLogo.Image = My.Resources.Art_HP_StretchLogo


            newFontSize = lblTitle.Font.Size
            newFontFamily = New FontFamily("Arial Black")
            newFontSize = newFontSize + 1

            lblTitle.Font = New Font(newFontFamily, newFontSize, lblTitle.Font.Style Or FontStyle.Bold, lblTitle.Font.Unit)
            lblTitle.ForeColor = Color.FromArgb(74, 74, 74)
            lblTitle.BackColor = Color.Transparent

            ' Re-adding the title to picLogo keeps it on the banner, and BringToFront puts it
            ' above the image.
            picLogo.Controls.Add(lblTitle)
            lblTitle.BringToFront()
            picLogo.Top = 20

            ' grpBox3 first moves down 6 pixels, so after the shared 16-pixel shift it ends 10
            ' pixels higher than designed.
            grpBox3.Top = grpBox3.Top + 6

            For Each ctl As Control In Me.Controls
                If ctl.Name <> "picLogo" And ctl.Name <> "lblTitle" _
                            And ctl.Name <> "lblCaptionLine" Then
                    ctl.Top = ctl.Top - 16

                End If
            Next

            lblHPPrivacyStatement.LinkBehavior = LinkBehavior.AlwaysUnderline
            lblHPPrivacyStatement.LinkColor = Color.CornflowerBlue

            lblTitle.Top = 0
            lblTitle.Left = 60

            ' With no CPC model number, the banner picture is hidden and the title moves onto the
            ' form itself. It shows the window title text in white on a black background, and the
            ' caption line is made visible.
            isNPC = (getModelNumberForCPC() = "")
            If isNPC = True Then
                picLogo.Visible = False
                Me.BackColor = Color.Black
                lblTitle.Text = Me.Text
                lblTitle.Left = 6
                lblTitle.Top = 12
                lblTitle.ForeColor = Color.White

                Me.Controls.Add(lblTitle)
                lblCaptionLine.Visible = True
            End If

            lblThankyouLine.BorderStyle = BorderStyle.Fixed3D

            ' Region clips each group box to the rounded path of radius 15, so the corners outside
            ' it are not drawn; grpBox_Paint draws the matching outline.
            grpBox2.Region = New Region(RoundRect(New Rectangle(0 _
                , 0, grpBox2.Size.Width, grpBox2.Size.Height), 15))
            grpBox3.Region = New Region(RoundRect(New Rectangle(0 _
                , 0, grpBox3.Size.Width, grpBox3.Size.Height), 15))

            grpBox2.BackColor = Color.FromArgb(255, 42, 42, 42)
            grpBox3.BackColor = grpBox2.BackColor

            ' The picture buttons share their click handlers with the standard buttons they
            ' replace, so submit and cancel behave the same in either theme.
            picBtnCancel.Visible = True
            picBtnSubmit.Visible = True

            btnCancel.Visible = False
            btnSubmit.Visible = False

            lblCancel.Visible = True
            lblSubmit.Visible = True

            lblCancel.ForeColor = Color.White
            lblSubmit.ForeColor = Color.White

            ' Adds 8 pixels only when localizeUI left the thank-you text visible.
            If lblThankYou.Visible Then
                Me.Height = Me.Height + 8
            End If

        End If

    End Sub
    ''' <summary>
    ''' Chooses the locale, picks the questionnaire XML, and fills every visible string of this form
    ''' and of the privacy popup from it. Built-in English defaults are used when the file, the
    ''' entry or the locale is missing. It also hides the thank-you text when no entry exists,
    ''' widens the Yes options to match the widest No option, and mirrors the layout for
    ''' right-to-left languages.
    ''' </summary>
    Private Sub localizeUI()
        'Get the locale ID for en-US format; if end-user has MUI installed, get the MUI locale instead of system locale
        'Also check if locale was passed in pcTargetID, if passed, use it instead
        Dim pcTargetIdStr As String = saveData.pcTargetId
        Dim arrStr As String()
        Dim delim As Char() = {";"c}
        ' pcTargetId is split into "key=value" pairs on semicolons, and the first pair whose key
        ' is locale, in any case, wins. Example: "id=7;Locale=de-DE" sets localeId to de-DE. Pairs
        ' without "=" are skipped.
        arrStr = pcTargetIdStr.Split(delim)
        Dim localeFound As Boolean = False
        Dim index As Int16
        For index = 0 To arrStr.Length - 1 Step 1
            Dim s As String = arrStr(index)
            delim = {"="c}
            Dim arrEachPCTargetLabels As String()
            arrEachPCTargetLabels = s.Split(delim)
            If (arrEachPCTargetLabels.Length > 1) Then
                'check if locale is present in pcTargetID, if present then use it in priority
                If (arrEachPCTargetLabels(0).ToLower() = "locale") Then
                    localeId = arrEachPCTargetLabels(1)
                    debugMessage("localeId passed is: " & localeId)
                    localeFound = True
                    Exit For
                End If
            End If
        Next

        'obtain the locale from system only if a locale is not passed
        If (Not (localeFound)) Then
            ' Reached only when no locale was passed; if GetMUILocale throws, localeId stays en-US
            ' and isMUINeeded stays False.
            Try
                localeId = checkMUI.GetMUILocale()
                isMUINeeded = True
                debugMessage("localeId from MUI is: " & localeId)
            Catch ex As Exception
                debugMessage("Error while detecting MUI: " & ex.Message)
            End Try
        End If

        'Retrieve the path of the executable file and strip the executable file name
        Dim location As String = Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf("\") + 1)
        ' Location is the executable's folder including its trailing backslash, so file names can
        ' be appended directly.
        Dim quesFile As String = ""
        Dim questionaire As String = "CFUIText.xml"
        Dim quesFile1 As String = "CFUIText_" & saveData.sourceId & ".xml"
        'Get the UI Text for the product specific questionnaire (if present); else get the ASL version
        If saveData.feedbackType = 1 Then
            quesFile = location & questionaire
        Else
            quesFile = location & quesFile1
            If Not File.Exists(quesFile) Then
                quesFile = location & questionaire
            End If
        End If

        ' With XmlResolver set to Nothing, the loader does not fetch external DTDs or entities. If
        ' the file is missing or fails to parse, locXMLDoc stays empty and every getLocalizedEntry
        ' call below returns its default.
        Dim locXMLDoc As XmlDocument = New XmlDocument()
        locXMLDoc.XmlResolver = Nothing
        Dim locXMLLoaded As Boolean = False
        If File.Exists(quesFile) Then
            Try
                locXMLDoc.Load(quesFile)
                locXMLLoaded = True
            Catch ex As Exception
                'Do not do anything; we just supress the error and move on
                debugMessage("error loading " & quesFile & ": " & ex.Message)
            End Try
        End If

        Me.Text = getLocalizedEntry(locXMLDoc, "loc_window_title", "HP Customer Feedback")
        lblTitle.Text = getLocalizedEntry(locXMLDoc, "loc_banner_title", "Customer Feedback")
        ' In any theme but dark, the alternate brand gets an empty banner title.
        If uiTheme <> "dark" Then
            If pcBrand = "solvorix" Then
                lblTitle.Text = ""
            End If
        End If


        'START thank you msg
        lblThankYou.Text = getLocalizedEntry(locXMLDoc, "loc_thankyou")

        ' The thank-you entry has no default, so a missing entry leaves it empty and it is hidden
        ' with its rule. All top-level controls except the logo, title, privacy link and caption
        ' line then move up 20 pixels, and the form shrinks by 12.
        If lblThankYou.Text = "" Then
            lblThankYou.Visible = False
            lblThankyouLine.Visible = False

            For Each ctl As Control In Me.Controls
                If ctl.Name <> "picLogo" And ctl.Name <> "lblTitle" _
                      And ctl.Name <> "lblHPPrivacyStatement" And ctl.Name <> "lblCaptionLine" Then
                    ctl.Top = ctl.Top - 20
                End If
            Next

            Me.Height = Me.Height - 12
        End If

        'END thank you msg

        lblQuestion.Text = getLocalizedEntry(locXMLDoc, "loc_heading", "Was this helpful?")

        'START UI localization
        'radio buttons
        lblYes.Text = getLocalizedEntry(locXMLDoc, "loc_yes", "Yes")
        lblNo.Text = getLocalizedEntry(locXMLDoc, "loc_no", "No")

        optionyes1.Text = getLocalizedEntry(locXMLDoc, "loc_fine_as_is", "Fine as is")
        optionyes2.Text = getLocalizedEntry(locXMLDoc, "loc_could_be_better", "Could be better")

        optionNo1.Text = getLocalizedEntry(locXMLDoc, "loc_not_expected", "Not what I expected")
        optionNo2.Text = getLocalizedEntry(locXMLDoc, "loc_information_missing", "Information was missing")
        optionNo3.Text = getLocalizedEntry(locXMLDoc, "loc_step_didnot_work", "Step did not work")
        optionNo4.Text = getLocalizedEntry(locXMLDoc, "loc_hard_to_understand", "Too hard to understand")
        optionNo5.Text = getLocalizedEntry(locXMLDoc, "loc_other", "Other")
        'radio buttons

        'Text boxes
        lblCommentsYes.Text = getLocalizedEntry(locXMLDoc, "loc_tell_us_more", "Tell us more")
        ' The No comment label reuses the same text, so one entry serves both boxes.
        lblCommentsNo.Text = lblCommentsYes.Text
        'Text boxes

        'buttons
        btnSubmit.Text = getLocalizedEntry(locXMLDoc, "loc_submit", "Submit")
        btnCancel.Text = getLocalizedEntry(locXMLDoc, "loc_cancel", "Cancel")
        ' The picture-button labels copy the button text, so both themes show the same captions.
        lblCancel.Text = btnCancel.Text
        lblSubmit.Text = btnSubmit.Text
        'buttons

        'hp privacy label
        lblHPPrivacyStatement.Text = getLocalizedEntry(locXMLDoc, "loc_privacy_title", "HP Privacy Statement")
        'hp privacy label

        'START hp privacy popup
        privacyForm.lblPrivacy.Text = getLocalizedEntry(locXMLDoc, "loc_privacy_statement_1", "This feedback tool does not collect any personally identifiable information about you.  So that HP can correlate your feedback with the applicable product, the tool collects information about:") & vbNewLine
        ' Each detail is added as its own bullet line, indented and prefixed with a diamond, after
        ' the opening sentence.
        privacyForm.lblPrivacy.Text &= "    ♦  " & getLocalizedEntry(locXMLDoc, "loc_privacy_statement_2", "help topic referenced") & vbNewLine
        privacyForm.lblPrivacy.Text &= "    ♦  " & getLocalizedEntry(locXMLDoc, "loc_privacy_statement_3", "computer brand, model name, and number") & vbNewLine
        privacyForm.lblPrivacy.Text &= "    ♦  " & getLocalizedEntry(locXMLDoc, "loc_privacy_statement_4", "operating system and language") & vbNewLine
        privacyForm.lblOnlineLink.Text = getLocalizedEntry(locXMLDoc, "loc_online_privacy_link_text", "Read the full HP privacy statement online") & vbNewLine

        'END hp privacy popup

        'START UI Alignment fix for long localized strings
        Dim maxWidth As Integer = optionNo1.Width
        ' Finds the widest of optionNo1 to optionNo5 by looking each one up by name in
        ' noOptionsPanel. That width becomes the minimum width of optionyes1, so the Yes column
        ' lines up with the No column after long translations. All five names must exist in that
        ' panel.
        Dim optionNo As RadioButton
        For x As Integer = 1 To 5

            optionNo = noOptionsPanel.Controls("optionNo" + x.ToString())

            If optionNo.Width > maxWidth Then
                maxWidth = optionNo.Width
            End If

        Next

        optionyes1.MinimumSize = New System.Drawing.Size(maxWidth, optionNo1.MinimumSize.Height)
        'END UI Alignment fix for long localized strings

        'START RightToLeft & Left point Language Localization UI fix
        If localeId.ToLower().StartsWith("ar") Or localeId.ToLower().StartsWith("he") Then
            Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
            Me.RightToLeftLayout = True

            submitBtnInnerPanel.Dock = System.Windows.Forms.DockStyle.Left

        End If
        'END RightToLeft & Left point Language Localization UI fix

    End Sub

    ''' <summary>
    ''' Looks up the node root/resourceId/locale and returns its inner text. Four spellings of the
    ''' locale are tried in turn: as given, all lowercase, all uppercase, and the first two letters
    ''' lowercase with the rest uppercase, so "EN-us" finally matches an en-US element. Any
    ''' exception, such as an unloaded document with no root element or a locale shorter than two
    ''' characters, is logged and the default returned; an entry found under none of the four
    ''' spellings also returns the default.
    ''' </summary>
    Private Function getLocalizedEntry(ByRef locXMLDoc As XmlDocument,
                                       ByVal resourceId As String,
                                       Optional ByVal defaultValue As String = "") As String

        Dim objNode As XmlNode
        Try
            objNode = locXMLDoc.DocumentElement.SelectSingleNode(resourceId + "/" + localeId)

            If (objNode Is Nothing) Then
                objNode = locXMLDoc.DocumentElement.SelectSingleNode(resourceId + "/" + localeId.ToLower())
            End If

            If (objNode Is Nothing) Then
                objNode = locXMLDoc.DocumentElement.SelectSingleNode(resourceId + "/" + localeId.ToUpper())
            End If

            If (objNode Is Nothing) Then
                objNode = locXMLDoc.DocumentElement.SelectSingleNode(resourceId + "/" + localeId.Substring(0, 2).ToLower() + localeId.Substring(2).ToUpper())
            End If

            If (objNode Is Nothing) Then
                Return defaultValue
            Else
                Return objNode.InnerText
            End If

        Catch ex As Exception
            debugMessage("exception getting getLocalizedEntry value: " & ex.Message)

            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' Reads the path of an INI file from a value under the .DEFAULT user's registry hive, then
    ''' returns the text that follows PCBRAND= in that file. The result is empty when the key, the
    ''' file or the entry is missing.
    ''' </summary>
    Private Function getBrandForCPC() As String
        Dim brand As String = ""
        Try
            Dim rskey = Registry.Users.OpenSubKey(".DEFAULT\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders\HP\HPQware", False)
            If rskey Is Nothing Then
                debugMessage("RSKey is not present")
                Return brand
            End If

            Dim rsFilePath As String = rskey.GetValue("RStonePost", "")
            brand = getINIValue(rsFilePath, "PCBRAND=")

        Catch ex As Exception
            debugMessage("Error getting CPC brand: " & ex.Message)
        End Try

        Return brand
    End Function

    ''' <summary>
    ''' Uses the same source as getBrandForCPC but reads ModelNumber=. Submit and themeUI treat an
    ''' empty result as a non-CPC machine.
    ''' </summary>
    Private Function getModelNumberForCPC() As String
        Dim modelNumber As String = ""
        Try
            Dim rskey = Registry.Users.OpenSubKey(".DEFAULT\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders\HP\HPQware", False)
            If rskey Is Nothing Then
                debugMessage("RSKey is not present")
                Return modelNumber
            End If

            Dim rsFilePath As String = rskey.GetValue("RStonePost", "")
            modelNumber = getINIValue(rsFilePath, "ModelNumber=")

        Catch ex As Exception
            debugMessage("Error getting CPC ModelNumber: " & ex.Message)
        End Try

        Return modelNumber
    End Function

    ''' <summary>
    ''' Finds the install folder of a system-info tool from the vendor registry key: launchPath,
    ''' else Path, in the native view and then under Wow6432Node. It strips the file name after the
    ''' last backslash and reads the SKUNumber property of Win32_ComputerSystemProduct from
    ''' systeminfoaa.xml in that folder. A missing key, file or node yields an empty string.
    ''' </summary>
    Private Function getModelNumberForNPC() As String
        Dim skuNumber As String = ""
        Dim hpsiRegKey As RegistryKey
        Dim hpsiPath As String = ""
        Try
            Try
                hpsiRegKey = Registry.LocalMachine.OpenSubKey("Software\Velvito-Calmelix\HPActiveSupport\HPSI", False)
                If hpsiRegKey Is Nothing Then
                    'Check the Wow6432Node - in case this is asl in Wow
                    hpsiRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Wow6432Node\Velvito-Calmelix\HPActiveSupport\HPSI", False)
                End If

                If Not hpsiRegKey Is Nothing Then
                    hpsiPath = hpsiRegKey.GetValue("launchPath", "")

                    If hpsiPath = "" Then
                        hpsiPath = hpsiRegKey.GetValue("Path", "")
                    End If
                End If
            Catch ex As Exception
            End Try

            If hpsiPath <> "" Then

                ' "C:\x\tool.exe" becomes "C:\x"; a path with no backslash makes Substring throw,
                ' and the outer catch logs it.
                hpsiPath = hpsiPath.Substring(0, hpsiPath.LastIndexOf("\"))

                If File.Exists(hpsiPath & "\systeminfoaa.xml") Then
                    Dim xmlDoc As XmlDocument = New XmlDocument()
                    xmlDoc.XmlResolver = Nothing
                    Try
                        xmlDoc.Load(hpsiPath & "\systeminfoaa.xml")
                        ' SelectSingleNode returns Nothing when the path doesn't match, and
                        ' InnerText then throws into the catch below, leaving skuNumber empty.
                        skuNumber = xmlDoc.SelectSingleNode("/CIM/MESSAGE/MULTIREQ/SIMPLEREQ/IMETHODCALL/IPARAMVALUE/INSTANCE[@CLASSNAME='Win32_ComputerSystemProduct']/PROPERTY[@NAME='SKUNumber']/VALUE").InnerText
                    Catch ex As Exception
                        'Do not do anything; we just supress the error and move on
                        debugMessage("Error parsing systeminfoaa.xml : " & ex.Message)
                    End Try
                End If
            End If
        Catch ex As Exception
            debugMessage("Error getting NPC ModelNumber: " & ex.Message)
        End Try

        Return skuNumber
    End Function

    ''' <summary>
    ''' Searches the whole file text rather than parsing sections. The match is case-insensitive on
    ''' a lowercased copy, but the value is cut from the original text, from just after the key to
    ''' the next carriage return. For a line "ModelNumber=ABC 123" followed by CR LF the result is
    ''' "ABC 123", and the first occurrence in the file wins. A key with no carriage return after
    ''' it, as on a final line without a line break, yields an empty string.
    ''' </summary>
    Private Function getINIValue(ByVal RSFile As String, ByVal searchStr As String) As String
        Dim value As String = ""
        Try
            If File.Exists(RSFile) Then
                Dim myStreamReader As System.IO.StreamReader
                myStreamReader = New System.IO.StreamReader(RSFile)
                Dim RSFileStr As String = myStreamReader.ReadToEnd()
                myStreamReader.Close()
                Dim RSFileStrLower As String = RSFileStr.ToLower()
                Dim startOffset As Integer = RSFileStrLower.IndexOf(searchStr.ToLower())
                If startOffset >= 0 Then
                    Dim endOffset As Integer = RSFileStr.IndexOf(vbCr, startOffset)
                    If endOffset > 0 Then
                        value = RSFileStr.Substring(startOffset + searchStr.Length, endOffset - startOffset - searchStr.Length)
                    End If
                End If
            Else
                debugMessage(RSFile & ": does not exist")
            End If
        Catch ex As Exception
            debugMessage("Error getting INI Value for " & searchStr & " in " & RSFile & " : " & ex.Message)
        End Try

        Return value

    End Function

    ''' <summary>
    ''' Writes msg only when isDebug is set, and popup additionally shows a message box. The log is
    ''' HPCF.log in a logs folder under the common application data path, opened in append mode and
    ''' closed after every line, so each entry reaches disk at once and no handle stays open. If the
    ''' log can't be created, a message box reports it and the message is dropped.
    ''' </summary>
    Public Sub debugMessage(ByVal msg As String, Optional ByVal popup As Boolean = False)
        If isDebug Then
            If popup = True Then
                MsgBox(msg, MsgBoxStyle.Exclamation)
            End If

            If logFile Is Nothing Then
                Try
                    Dim location As String = Application.CommonAppDataPath
                    location = location & "\logs"
                    If Not Directory.Exists(location) Then
                        Directory.CreateDirectory(location)
                    End If
                    logFile = New StreamWriter(location & "\HPCF.log", True)
                Catch ex As Exception
                    MsgBox("Unable to create log file : " & ex.Message, MsgBoxStyle.Exclamation)
                    Exit Sub
                End Try
            End If

            logFile.WriteLine(Now() & ": " & msg)
            logFile.Close()
            logFile = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Closes without saving; it is also reached from Escape through the KeyDown handler.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles btnCancel.Click, picBtnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Clears both Yes options and moves any Yes comment into the box's Tag before blanking it, so
    ''' txtYesComment_GotFocus can restore it later. An empty box leaves the earlier Tag untouched.
    ''' </summary>
    Private Sub disableYes()

        optionyes1.Checked = False
        optionyes2.Checked = False

        'If text has been entered in the comments field set the tag to current
        'text before blanking it out so it can be restored if the user selects
        'the Yes options once more
        If txtYesComment.TextLength > 0 Then
            txtYesComment.Tag = txtYesComment.Text
            txtYesComment.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' True when any of the seven options is checked; comments don't count here, unlike in
    ''' isYesSelected and isNoSelected.
    ''' </summary>
    Private Function isOptSelected() As Boolean

        If optionNo1.Checked Or _
           optionNo2.Checked Or _
           optionNo3.Checked Or _
           optionNo4.Checked Or _
           optionNo5.Checked Or _
           optionyes1.Checked Or _
           optionyes2.Checked Then

            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Mirror of disableYes for the No side: clears the five No options and parks any No comment in
    ''' the Tag.
    ''' </summary>
    Private Sub disableNo()

        optionNo1.Checked = False
        optionNo2.Checked = False
        optionNo3.Checked = False
        optionNo4.Checked = False
        optionNo5.Checked = False

        'If text has been entered in the comments field set the tag to current
        'text before blanking it out so it can be restored if the user selects
        'the No options once more
        If txtNoComment.TextLength > 0 Then
            txtNoComment.Tag = txtNoComment.Text
            txtNoComment.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' A non-empty comment counts as a Yes answer even with no option checked; submit tests this
    ''' before isNoSelected.
    ''' </summary>
    Private Function isYesSelected() As Boolean

        If optionyes1.Checked Or _
           optionyes2.Checked Or _
           txtYesComment.TextLength > 0 Then

            Return True
        Else
            Return False
        End If

    End Function

    Private Function isNoSelected() As Boolean

        If optionNo1.Checked Or _
           optionNo2.Checked Or _
           optionNo3.Checked Or _
           optionNo4.Checked Or _
           optionNo5.Checked Or _
           txtNoComment.TextLength > 0 Then

            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Each No option's click clears the Yes side and enables submit, but only when the click
    ''' leaves the option checked.
    ''' </summary>
    Private Sub optionNo1_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles optionNo1.Click

        If optionNo1.Checked Then
            disableYes()
            enableSubmitButton(True)
        End If
    End Sub

    Private Sub optionNo2_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles optionNo2.Click
        If optionNo2.Checked Then
            disableYes()
            enableSubmitButton(True)
        End If
    End Sub

    Private Sub optionNo3_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles optionNo3.Click
        If optionNo3.Checked Then
            disableYes()
            enableSubmitButton(True)
        End If
    End Sub

    Private Sub optionNo4_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles optionNo4.Click
        If optionNo4.Checked Then
            disableYes()
            enableSubmitButton(True)
        End If
    End Sub

    Private Sub optionNo5_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles optionNo5.Click
        If optionNo5.Checked Then
            disableYes()
            enableSubmitButton(True)
        End If
    End Sub

    ''' <summary>
    ''' Each Yes option's click likewise clears the No side and enables submit.
    ''' </summary>
    Private Sub optionyes1_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles optionyes1.Click
        If optionyes1.Checked Then
            disableNo()
            enableSubmitButton(True)
        End If
    End Sub

    Private Sub optionyes2_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles optionyes2.Click
        If optionyes2.Checked Then
            disableNo()
            enableSubmitButton(True)
        End If
    End Sub

    ''' <summary>
    ''' Focus in the Yes box clears the No side, then restores any Yes text saved in Tag; a Tag of
    ''' Nothing leaves the box empty. Because disableNo has just cleared the No options, submit
    ''' stays enabled here only if a Yes option is checked or text came back.
    ''' </summary>
    Private Sub txtYesComment_GotFocus(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                                       Handles txtYesComment.GotFocus

        disableNo()
        'Restore any text in the comments box that was blanked out when
        'an option was selected
        If txtYesComment.TextLength = 0 Then
            txtYesComment.Text = txtYesComment.Tag
        End If

        'If the focus has been given to the comment box but the comment box
        'is empty then disable the submit button
        If txtYesComment.TextLength = 0 And Not isOptSelected() Then
            enableSubmitButton(False)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the Yes box handler: clears the Yes side, restores the saved No text, and disables
    ''' submit when the box is empty and no option remains checked.
    ''' </summary>
    Private Sub txtNoComment_GotFocus(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) _
                                      Handles txtNoComment.GotFocus

        disableYes()
        'Restore any text in the comments box that was blanked out when
        'an option was selected
        If txtNoComment.TextLength = 0 Then
            txtNoComment.Text = txtNoComment.Tag
        End If

        'If the focus has been given to the comment box but the comment box
        'is empty then disable the submit button
        If txtNoComment.TextLength = 0 And Not isOptSelected() Then
            enableSubmitButton(False)
        End If
    End Sub

    ''' <summary>
    ''' Any text enables submit, while clearing the box disables it only when no option is checked
    ''' and the other box is empty too.
    ''' </summary>
    Private Sub txtYesComment_TextChanged(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                          Handles txtYesComment.TextChanged

        If txtYesComment.TextLength > 0 Then
            enableSubmitButton(True)
        ElseIf Not isOptSelected() And txtNoComment.TextLength = 0 Then
            enableSubmitButton(False)
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the Yes box, with the two boxes' roles swapped.
    ''' </summary>
    Private Sub txtNoComment_TextChanged(ByVal sender As Object, _
                                         ByVal e As System.EventArgs) _
                                         Handles txtNoComment.TextChanged

        If txtNoComment.TextLength > 0 Then
            enableSubmitButton(True)
        ElseIf Not isOptSelected() And txtYesComment.TextLength = 0 Then
            enableSubmitButton(False)
        End If
    End Sub

    ''' <summary>
    ''' Focus landing on a Yes option moves on to the Yes comment box, whose GotFocus handler then
    ''' clears the No side; each option focus handler below does the same for its own side.
    ''' </summary>
    Private Sub optionyes1_GotFocus(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles optionyes1.GotFocus
        txtYesComment.Focus()
    End Sub

    Private Sub optionyes2_GotFocus(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles optionyes2.GotFocus
        txtYesComment.Focus()
    End Sub

    Private Sub optionNo1_GotFocus(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles optionNo1.GotFocus
        txtNoComment.Focus()
    End Sub

    Private Sub optionNo2_GotFocus(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles optionNo2.GotFocus
        txtNoComment.Focus()
    End Sub

    Private Sub optionNo3_GotFocus(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles optionNo3.GotFocus
        txtNoComment.Focus()
    End Sub

    Private Sub optionNo4_GotFocus(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles optionNo4.GotFocus
        txtNoComment.Focus()
    End Sub

    Private Sub optionNo5_GotFocus(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles optionNo5.GotFocus
        txtNoComment.Focus()
    End Sub

    ''' <summary>
    ''' In the dark theme only, clears each group box to its back colour and draws a white rounded
    ''' outline of radius 15. The outline is inset one pixel so it falls inside the rounded Region
    ''' set by themeUI.
    ''' </summary>
    Private Sub grpBox_Paint(ByVal sender As Object, _
                             ByVal e As System.Windows.Forms.PaintEventArgs) _
                             Handles grpBox2.Paint, grpBox3.Paint
        If uiTheme = "dark" Then
            Dim thegroup As GroupBox = CType(sender, GroupBox)


            Dim newrect As Rectangle = New Rectangle(1, 1, thegroup.Size.Width - 2, thegroup.Size.Height - 2)
            Dim newpath As System.Drawing.Drawing2D.GraphicsPath = RoundRect(newrect, 15)


            e.Graphics.Clear(thegroup.BackColor)
            e.Graphics.DrawPath(Pens.White, newpath)

        End If

    End Sub

    ''' <summary>
    ''' Picture-button image states: pressed on mouse down, highlighted on enter and on release,
    ''' normal on leave; the submit handlers below follow the same pattern.
    ''' </summary>
    Private Sub picBtnCancel_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picBtnCancel.MouseDown
        picBtnCancel.Image = My.Resources.CancelButton_pressed
    End Sub

    Private Sub picBtnCancel_MouseEnter(sender As Object, e As System.EventArgs) Handles picBtnCancel.MouseEnter
        picBtnCancel.Image = My.Resources.CancelButton_selected
    End Sub

    Private Sub picBtnCancel_MouseLeave(sender As Object, e As System.EventArgs) Handles picBtnCancel.MouseLeave
        picBtnCancel.Image = My.Resources.CancelButton
    End Sub

    Private Sub picBtnCancel_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picBtnCancel.MouseUp
        picBtnCancel.Image = My.Resources.CancelButton_selected
    End Sub

    Private Sub picBtnSubmit_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picBtnSubmit.MouseDown
        picBtnSubmit.Image = My.Resources.SubmitButton_pressed
    End Sub

    Private Sub picBtnSubmit_MouseEnter(sender As Object, e As System.EventArgs) Handles picBtnSubmit.MouseEnter
        picBtnSubmit.Image = My.Resources.SubmitButton_selected
    End Sub

    Private Sub picBtnSubmit_MouseLeave(sender As Object, e As System.EventArgs) Handles picBtnSubmit.MouseLeave
        picBtnSubmit.Image = My.Resources.SubmitButton
    End Sub

    Private Sub picBtnSubmit_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picBtnSubmit.MouseUp
        picBtnSubmit.Image = My.Resources.SubmitButton_selected
    End Sub
    ''' <summary>
    ''' Keeps all the submit controls in step by enabling or disabling the standard button, the
    ''' picture button and its label together. When disabled, the picture switches to its greyed
    ''' image and the default cursor.
    ''' </summary>
    Private Sub enableSubmitButton(ByVal enable As Boolean)
        btnSubmit.Enabled = enable
        picBtnSubmit.Image = IIf(enable, My.Resources.SubmitButton, My.Resources.SubmitButton_greyed)
        picBtnSubmit.Cursor = IIf(enable, Cursors.Hand, Cursors.Default)
        picBtnSubmit.Enabled = enable
        lblSubmit.Enabled = enable
    End Sub

End Class
