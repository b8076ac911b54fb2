<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class feedbackpro04
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(feedbackpro04))
        Me.lblQuestion = New System.Windows.Forms.Label()
        Me.lblHPPrivacyStatement = New System.Windows.Forms.LinkLabel()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpBox2 = New System.Windows.Forms.GroupBox()
        Me.yesPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.yesCommentsPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCommentsYes = New System.Windows.Forms.Label()
        Me.txtYesComment = New System.Windows.Forms.RichTextBox()
        Me.yesOptionsPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.optionyes2 = New System.Windows.Forms.RadioButton()
        Me.lblYes = New System.Windows.Forms.Label()
        Me.optionyes1 = New System.Windows.Forms.RadioButton()
        Me.grpBox3 = New System.Windows.Forms.GroupBox()
        Me.noPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.noOptionsPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNo = New System.Windows.Forms.Label()
        Me.optionNo1 = New System.Windows.Forms.RadioButton()
        Me.optionNo2 = New System.Windows.Forms.RadioButton()
        Me.optionNo3 = New System.Windows.Forms.RadioButton()
        Me.optionNo4 = New System.Windows.Forms.RadioButton()
        Me.optionNo5 = New System.Windows.Forms.RadioButton()
        Me.noCommentsPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.txtNoComment = New System.Windows.Forms.RichTextBox()
        Me.lblCommentsNo = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblThankYou = New System.Windows.Forms.Label()
        Me.lblThankyouLine = New System.Windows.Forms.Label()
        Me.lblCancel = New System.Windows.Forms.Label()
        Me.lblSubmit = New System.Windows.Forms.Label()
        Me.lblCaptionLine = New System.Windows.Forms.Label()
        Me.picBtnSubmit = New System.Windows.Forms.PictureBox()
        Me.picBtnCancel = New System.Windows.Forms.PictureBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.submitBtnInnerPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.submitBtnPanel = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.grpBox2.SuspendLayout()
        Me.yesPanel.SuspendLayout()
        Me.yesCommentsPanel.SuspendLayout()
        Me.yesOptionsPanel.SuspendLayout()
        Me.grpBox3.SuspendLayout()
        Me.noPanel.SuspendLayout()
        Me.noOptionsPanel.SuspendLayout()
        Me.noCommentsPanel.SuspendLayout()
        CType(Me.picBtnSubmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBtnCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.submitBtnInnerPanel.SuspendLayout()
        Me.submitBtnPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblQuestion
        '
        Me.lblQuestion.BackColor = System.Drawing.Color.Transparent
        Me.lblQuestion.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuestion.Location = New System.Drawing.Point(12, 108)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(525, 36)
        Me.lblQuestion.TabIndex = 5
        Me.lblQuestion.Text = "Was this helpful?"
        Me.lblQuestion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHPPrivacyStatement
        '
        Me.lblHPPrivacyStatement.BackColor = System.Drawing.Color.Transparent
        Me.lblHPPrivacyStatement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHPPrivacyStatement.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lblHPPrivacyStatement.Location = New System.Drawing.Point(110, 72)
        Me.lblHPPrivacyStatement.Name = "lblHPPrivacyStatement"
        Me.lblHPPrivacyStatement.Size = New System.Drawing.Size(427, 16)
        Me.lblHPPrivacyStatement.TabIndex = 2
        Me.lblHPPrivacyStatement.TabStop = True
        Me.lblHPPrivacyStatement.Text = "HP Privacy Statement"
        Me.lblHPPrivacyStatement.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblHPPrivacyStatement.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'btnSubmit
        '
        Me.btnSubmit.Enabled = False
        Me.btnSubmit.Location = New System.Drawing.Point(149, 397)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(104, 28)
        Me.btnSubmit.TabIndex = 8
        Me.btnSubmit.Text = "&Submit"
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(280, 397)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 28)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpBox2
        '
        Me.grpBox2.BackColor = System.Drawing.Color.Transparent
        Me.grpBox2.Controls.Add(Me.yesPanel)
        Me.grpBox2.Location = New System.Drawing.Point(12, 143)
        Me.grpBox2.Name = "grpBox2"
        Me.grpBox2.Size = New System.Drawing.Size(524, 99)
        Me.grpBox2.TabIndex = 6
        Me.grpBox2.TabStop = False
        '
        'yesPanel
        '
        Me.yesPanel.ColumnCount = 2
        Me.yesPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.yesPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.yesPanel.Controls.Add(Me.yesCommentsPanel, 0, 0)
        Me.yesPanel.Controls.Add(Me.yesOptionsPanel, 0, 0)
        Me.yesPanel.Location = New System.Drawing.Point(10, 6)
        Me.yesPanel.Name = "yesPanel"
        Me.yesPanel.RowCount = 1
        Me.yesPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.yesPanel.Size = New System.Drawing.Size(500, 90)
        Me.yesPanel.TabIndex = 9
        '
        'yesCommentsPanel
        '
        Me.yesCommentsPanel.ColumnCount = 1
        Me.yesCommentsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.yesCommentsPanel.Controls.Add(Me.lblCommentsYes, 0, 0)
        Me.yesCommentsPanel.Controls.Add(Me.txtYesComment, 0, 1)
        Me.yesCommentsPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.yesCommentsPanel.Location = New System.Drawing.Point(196, 0)
        Me.yesCommentsPanel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.yesCommentsPanel.MaximumSize = New System.Drawing.Size(0, 200)
        Me.yesCommentsPanel.Name = "yesCommentsPanel"
        Me.yesCommentsPanel.RowCount = 2
        Me.yesCommentsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.yesCommentsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.yesCommentsPanel.Size = New System.Drawing.Size(301, 82)
        Me.yesCommentsPanel.TabIndex = 7
        '
        'lblCommentsYes
        '
        Me.lblCommentsYes.AutoSize = True
        Me.lblCommentsYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCommentsYes.Location = New System.Drawing.Point(3, 0)
        Me.lblCommentsYes.Name = "lblCommentsYes"
        Me.lblCommentsYes.Size = New System.Drawing.Size(75, 15)
        Me.lblCommentsYes.TabIndex = 3
        Me.lblCommentsYes.Text = "Tell us more"
        Me.lblCommentsYes.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtYesComment
        '
        Me.txtYesComment.Location = New System.Drawing.Point(3, 18)
        Me.txtYesComment.MaxLength = 500
        Me.txtYesComment.MinimumSize = New System.Drawing.Size(4, 58)
        Me.txtYesComment.Name = "txtYesComment"
        Me.txtYesComment.Size = New System.Drawing.Size(295, 58)
        Me.txtYesComment.TabIndex = 4
        Me.txtYesComment.Text = ""
        '
        'yesOptionsPanel
        '
        Me.yesOptionsPanel.AutoSize = True
        Me.yesOptionsPanel.ColumnCount = 1
        Me.yesOptionsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.yesOptionsPanel.Controls.Add(Me.optionyes2, 0, 2)
        Me.yesOptionsPanel.Controls.Add(Me.lblYes, 0, 0)
        Me.yesOptionsPanel.Controls.Add(Me.optionyes1, 0, 1)
        Me.yesOptionsPanel.Location = New System.Drawing.Point(3, 3)
        Me.yesOptionsPanel.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.yesOptionsPanel.Name = "yesOptionsPanel"
        Me.yesOptionsPanel.RowCount = 2
        Me.yesOptionsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.yesOptionsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.yesOptionsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.yesOptionsPanel.Size = New System.Drawing.Size(193, 62)
        Me.yesOptionsPanel.TabIndex = 6
        '
        'optionyes2
        '
        Me.optionyes2.AutoSize = True
        Me.optionyes2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!)
        Me.optionyes2.Location = New System.Drawing.Point(10, 41)
        Me.optionyes2.Margin = New System.Windows.Forms.Padding(10, 1, 3, 1)
        Me.optionyes2.Name = "optionyes2"
        Me.optionyes2.Size = New System.Drawing.Size(117, 20)
        Me.optionyes2.TabIndex = 2
        Me.optionyes2.Text = "Could be better"
        Me.optionyes2.UseVisualStyleBackColor = True
        '
        'lblYes
        '
        Me.lblYes.AutoSize = True
        Me.lblYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYes.Location = New System.Drawing.Point(0, 0)
        Me.lblYes.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblYes.Name = "lblYes"
        Me.lblYes.Size = New System.Drawing.Size(36, 18)
        Me.lblYes.TabIndex = 0
        Me.lblYes.Text = "Yes"
        '
        'optionyes1
        '
        Me.optionyes1.AutoSize = True
        Me.optionyes1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!)
        Me.optionyes1.Location = New System.Drawing.Point(10, 19)
        Me.optionyes1.Margin = New System.Windows.Forms.Padding(10, 1, 3, 1)
        Me.optionyes1.MinimumSize = New System.Drawing.Size(180, 0)
        Me.optionyes1.Name = "optionyes1"
        Me.optionyes1.Size = New System.Drawing.Size(180, 20)
        Me.optionyes1.TabIndex = 1
        Me.optionyes1.Text = "Fine as is"
        Me.optionyes1.UseVisualStyleBackColor = True
        '
        'grpBox3
        '
        Me.grpBox3.BackColor = System.Drawing.Color.Transparent
        Me.grpBox3.Controls.Add(Me.noPanel)
        Me.grpBox3.Location = New System.Drawing.Point(12, 241)
        Me.grpBox3.Name = "grpBox3"
        Me.grpBox3.Size = New System.Drawing.Size(524, 150)
        Me.grpBox3.TabIndex = 7
        Me.grpBox3.TabStop = False
        '
        'noPanel
        '
        Me.noPanel.AutoSize = True
        Me.noPanel.ColumnCount = 2
        Me.noPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.noPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.noPanel.Controls.Add(Me.noOptionsPanel, 0, 0)
        Me.noPanel.Controls.Add(Me.noCommentsPanel, 1, 0)
        Me.noPanel.Location = New System.Drawing.Point(10, 6)
        Me.noPanel.Name = "noPanel"
        Me.noPanel.RowCount = 1
        Me.noPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.noPanel.Size = New System.Drawing.Size(500, 136)
        Me.noPanel.TabIndex = 9
        '
        'noOptionsPanel
        '
        Me.noOptionsPanel.AutoSize = True
        Me.noOptionsPanel.ColumnCount = 1
        Me.noOptionsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.noOptionsPanel.Controls.Add(Me.lblNo, 0, 0)
        Me.noOptionsPanel.Controls.Add(Me.optionNo1, 0, 1)
        Me.noOptionsPanel.Controls.Add(Me.optionNo2, 0, 2)
        Me.noOptionsPanel.Controls.Add(Me.optionNo3, 0, 3)
        Me.noOptionsPanel.Controls.Add(Me.optionNo4, 0, 4)
        Me.noOptionsPanel.Controls.Add(Me.optionNo5, 0, 5)
        Me.noOptionsPanel.Location = New System.Drawing.Point(3, 3)
        Me.noOptionsPanel.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.noOptionsPanel.Name = "noOptionsPanel"
        Me.noOptionsPanel.RowCount = 6
        Me.noOptionsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.noOptionsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.noOptionsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.noOptionsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.noOptionsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.noOptionsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.noOptionsPanel.Size = New System.Drawing.Size(193, 130)
        Me.noOptionsPanel.TabIndex = 11
        '
        'lblNo
        '
        Me.lblNo.AutoSize = True
        Me.lblNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo.Location = New System.Drawing.Point(0, 0)
        Me.lblNo.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(30, 18)
        Me.lblNo.TabIndex = 0
        Me.lblNo.Text = "No"
        '
        'optionNo1
        '
        Me.optionNo1.AutoSize = True
        Me.optionNo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!)
        Me.optionNo1.Location = New System.Drawing.Point(10, 19)
        Me.optionNo1.Margin = New System.Windows.Forms.Padding(10, 1, 3, 1)
        Me.optionNo1.MinimumSize = New System.Drawing.Size(180, 0)
        Me.optionNo1.Name = "optionNo1"
        Me.optionNo1.Size = New System.Drawing.Size(180, 20)
        Me.optionNo1.TabIndex = 1
        Me.optionNo1.Text = "Not what I expected"
        Me.optionNo1.UseVisualStyleBackColor = True
        '
        'optionNo2
        '
        Me.optionNo2.AutoSize = True
        Me.optionNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!)
        Me.optionNo2.Location = New System.Drawing.Point(10, 41)
        Me.optionNo2.Margin = New System.Windows.Forms.Padding(10, 1, 3, 1)
        Me.optionNo2.Name = "optionNo2"
        Me.optionNo2.Size = New System.Drawing.Size(167, 20)
        Me.optionNo2.TabIndex = 2
        Me.optionNo2.Text = "Information was missing"
        Me.optionNo2.UseVisualStyleBackColor = True
        '
        'optionNo3
        '
        Me.optionNo3.AutoSize = True
        Me.optionNo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!)
        Me.optionNo3.Location = New System.Drawing.Point(10, 63)
        Me.optionNo3.Margin = New System.Windows.Forms.Padding(10, 1, 3, 1)
        Me.optionNo3.Name = "optionNo3"
        Me.optionNo3.Size = New System.Drawing.Size(128, 20)
        Me.optionNo3.TabIndex = 3
        Me.optionNo3.Text = "Step did not work"
        Me.optionNo3.UseVisualStyleBackColor = True
        '
        'optionNo4
        '
        Me.optionNo4.AutoSize = True
        Me.optionNo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!)
        Me.optionNo4.Location = New System.Drawing.Point(10, 85)
        Me.optionNo4.Margin = New System.Windows.Forms.Padding(10, 1, 3, 1)
        Me.optionNo4.Name = "optionNo4"
        Me.optionNo4.Size = New System.Drawing.Size(165, 20)
        Me.optionNo4.TabIndex = 4
        Me.optionNo4.Text = "Too hard to understand"
        Me.optionNo4.UseVisualStyleBackColor = True
        '
        'optionNo5
        '
        Me.optionNo5.AutoSize = True
        Me.optionNo5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!)
        Me.optionNo5.Location = New System.Drawing.Point(10, 107)
        Me.optionNo5.Margin = New System.Windows.Forms.Padding(10, 1, 3, 3)
        Me.optionNo5.Name = "optionNo5"
        Me.optionNo5.Size = New System.Drawing.Size(58, 20)
        Me.optionNo5.TabIndex = 5
        Me.optionNo5.Text = "Other"
        Me.optionNo5.UseVisualStyleBackColor = True
        '
        'noCommentsPanel
        '
        Me.noCommentsPanel.ColumnCount = 1
        Me.noCommentsPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.noCommentsPanel.Controls.Add(Me.txtNoComment, 0, 1)
        Me.noCommentsPanel.Controls.Add(Me.lblCommentsNo, 0, 0)
        Me.noCommentsPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.noCommentsPanel.Location = New System.Drawing.Point(196, 0)
        Me.noCommentsPanel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.noCommentsPanel.MaximumSize = New System.Drawing.Size(0, 200)
        Me.noCommentsPanel.Name = "noCommentsPanel"
        Me.noCommentsPanel.RowCount = 2
        Me.noCommentsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.noCommentsPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.noCommentsPanel.Size = New System.Drawing.Size(301, 129)
        Me.noCommentsPanel.TabIndex = 10
        '
        'txtNoComment
        '
        Me.txtNoComment.Location = New System.Drawing.Point(3, 18)
        Me.txtNoComment.MaxLength = 500
        Me.txtNoComment.MinimumSize = New System.Drawing.Size(4, 58)
        Me.txtNoComment.Name = "txtNoComment"
        Me.txtNoComment.Size = New System.Drawing.Size(295, 58)
        Me.txtNoComment.TabIndex = 8
        Me.txtNoComment.Text = ""
        '
        'lblCommentsNo
        '
        Me.lblCommentsNo.AutoSize = True
        Me.lblCommentsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCommentsNo.Location = New System.Drawing.Point(3, 0)
        Me.lblCommentsNo.MaximumSize = New System.Drawing.Size(0, 200)
        Me.lblCommentsNo.Name = "lblCommentsNo"
        Me.lblCommentsNo.Size = New System.Drawing.Size(75, 15)
        Me.lblCommentsNo.TabIndex = 7
        Me.lblCommentsNo.Text = "Tell us more"
        Me.lblCommentsNo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(105, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(205, 25)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Customer Feedback"
        '
        'lblThankYou
        '
        Me.lblThankYou.BackColor = System.Drawing.Color.Transparent
        Me.lblThankYou.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThankYou.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblThankYou.Location = New System.Drawing.Point(-2, 85)
        Me.lblThankYou.Name = "lblThankYou"
        Me.lblThankYou.Size = New System.Drawing.Size(553, 18)
        Me.lblThankYou.TabIndex = 3
        Me.lblThankYou.Text = "Thank you for sending feedback to HP"
        Me.lblThankYou.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblThankyouLine
        '
        Me.lblThankyouLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblThankyouLine.Location = New System.Drawing.Point(9, 104)
        Me.lblThankyouLine.Name = "lblThankyouLine"
        Me.lblThankyouLine.Size = New System.Drawing.Size(526, 1)
        Me.lblThankyouLine.TabIndex = 4
        '
        'lblCancel
        '
        Me.lblCancel.AutoSize = True
        Me.lblCancel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancel.Location = New System.Drawing.Point(78, 411)
        Me.lblCancel.Name = "lblCancel"
        Me.lblCancel.Size = New System.Drawing.Size(60, 18)
        Me.lblCancel.TabIndex = 11
        Me.lblCancel.Text = "Cancel"
        Me.lblCancel.Visible = False
        '
        'lblSubmit
        '
        Me.lblSubmit.AutoSize = True
        Me.lblSubmit.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblSubmit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSubmit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubmit.Location = New System.Drawing.Point(73, 0)
        Me.lblSubmit.Name = "lblSubmit"
        Me.lblSubmit.Size = New System.Drawing.Size(60, 42)
        Me.lblSubmit.TabIndex = 9
        Me.lblSubmit.Text = "Submit"
        Me.lblSubmit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSubmit.Visible = False
        '
        'lblCaptionLine
        '
        Me.lblCaptionLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCaptionLine.Location = New System.Drawing.Point(9, 52)
        Me.lblCaptionLine.Name = "lblCaptionLine"
        Me.lblCaptionLine.Size = New System.Drawing.Size(526, 1)
        Me.lblCaptionLine.TabIndex = 1
        Me.lblCaptionLine.Visible = False
        '
        'picBtnSubmit
        '
        Me.picBtnSubmit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBtnSubmit.Image = CType(resources.GetObject("picBtnSubmit.Image"), System.Drawing.Image)
        Me.picBtnSubmit.Location = New System.Drawing.Point(3, 3)
        Me.picBtnSubmit.Name = "picBtnSubmit"
        Me.picBtnSubmit.Size = New System.Drawing.Size(63, 36)
        Me.picBtnSubmit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBtnSubmit.TabIndex = 35
        Me.picBtnSubmit.TabStop = False
        Me.picBtnSubmit.Visible = False
        '
        'picBtnCancel
        '
        Me.picBtnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBtnCancel.Image = CType(resources.GetObject("picBtnCancel.Image"), System.Drawing.Image)
        Me.picBtnCancel.Location = New System.Drawing.Point(12, 403)
        Me.picBtnCancel.Name = "picBtnCancel"
        Me.picBtnCancel.Size = New System.Drawing.Size(63, 36)
        Me.picBtnCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBtnCancel.TabIndex = 35
        Me.picBtnCancel.TabStop = False
        Me.picBtnCancel.Visible = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Image = My.Resources.Resources.banner
        Me.picLogo.Location = New System.Drawing.Point(-2, -1)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(553, 70)
        Me.picLogo.TabIndex = 17
        Me.picLogo.TabStop = False
        '
        'submitBtnInnerPanel
        '
        Me.submitBtnInnerPanel.AutoSize = True
        Me.submitBtnInnerPanel.ColumnCount = 2
        Me.submitBtnInnerPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.submitBtnInnerPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.submitBtnInnerPanel.Controls.Add(Me.picBtnSubmit, 0, 0)
        Me.submitBtnInnerPanel.Controls.Add(Me.lblSubmit, 1, 0)
        Me.submitBtnInnerPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.submitBtnInnerPanel.Location = New System.Drawing.Point(27, 0)
        Me.submitBtnInnerPanel.Name = "submitBtnInnerPanel"
        Me.submitBtnInnerPanel.RowCount = 1
        Me.submitBtnInnerPanel.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.submitBtnInnerPanel.Size = New System.Drawing.Size(136, 42)
        Me.submitBtnInnerPanel.TabIndex = 36
        '
        'submitBtnPanel
        '
        Me.submitBtnPanel.AutoSize = True
        Me.submitBtnPanel.Controls.Add(Me.submitBtnInnerPanel)
        Me.submitBtnPanel.Location = New System.Drawing.Point(373, 400)
        Me.submitBtnPanel.Name = "submitBtnPanel"
        Me.submitBtnPanel.Size = New System.Drawing.Size(163, 42)
        Me.submitBtnPanel.TabIndex = 37
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'feedbackpro04
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(550, 430)
        Me.Controls.Add(Me.submitBtnPanel)
        Me.Controls.Add(Me.lblThankYou)
        Me.Controls.Add(Me.lblCaptionLine)
        Me.Controls.Add(Me.picBtnCancel)
        Me.Controls.Add(Me.lblHPPrivacyStatement)
        Me.Controls.Add(Me.lblCancel)
        Me.Controls.Add(Me.lblQuestion)
        Me.Controls.Add(Me.lblThankyouLine)
        Me.Controls.Add(Me.grpBox2)
        Me.Controls.Add(Me.grpBox3)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.picLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "feedbackpro04"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HP Customer Feedback"
        Me.grpBox2.ResumeLayout(False)
        Me.yesPanel.ResumeLayout(False)
        Me.yesPanel.PerformLayout()
        Me.yesCommentsPanel.ResumeLayout(False)
        Me.yesCommentsPanel.PerformLayout()
        Me.yesOptionsPanel.ResumeLayout(False)
        Me.yesOptionsPanel.PerformLayout()
        Me.grpBox3.ResumeLayout(False)
        Me.grpBox3.PerformLayout()
        Me.noPanel.ResumeLayout(False)
        Me.noPanel.PerformLayout()
        Me.noOptionsPanel.ResumeLayout(False)
        Me.noOptionsPanel.PerformLayout()
        Me.noCommentsPanel.ResumeLayout(False)
        Me.noCommentsPanel.PerformLayout()
        CType(Me.picBtnSubmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBtnCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.submitBtnInnerPanel.ResumeLayout(False)
        Me.submitBtnInnerPanel.PerformLayout()
        Me.submitBtnPanel.ResumeLayout(False)
        Me.submitBtnPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents lblHPPrivacyStatement As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grpBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblThankYou As System.Windows.Forms.Label
    Friend WithEvents lblThankyouLine As System.Windows.Forms.Label
    Friend WithEvents picBtnCancel As System.Windows.Forms.PictureBox
    Friend WithEvents picBtnSubmit As System.Windows.Forms.PictureBox
    Friend WithEvents lblCancel As System.Windows.Forms.Label
    Friend WithEvents lblSubmit As System.Windows.Forms.Label
    Friend WithEvents lblCaptionLine As System.Windows.Forms.Label
    Friend WithEvents submitBtnInnerPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents submitBtnPanel As System.Windows.Forms.Panel
    Friend WithEvents yesPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents yesCommentsPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCommentsYes As System.Windows.Forms.Label
    Friend WithEvents txtYesComment As System.Windows.Forms.RichTextBox
    Friend WithEvents yesOptionsPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents optionyes2 As System.Windows.Forms.RadioButton
    Friend WithEvents lblYes As System.Windows.Forms.Label
    Friend WithEvents optionyes1 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents noPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents noOptionsPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblNo As System.Windows.Forms.Label
    Friend WithEvents optionNo1 As System.Windows.Forms.RadioButton
    Friend WithEvents optionNo2 As System.Windows.Forms.RadioButton
    Friend WithEvents optionNo3 As System.Windows.Forms.RadioButton
    Friend WithEvents optionNo4 As System.Windows.Forms.RadioButton
    Friend WithEvents optionNo5 As System.Windows.Forms.RadioButton
    Friend WithEvents noCommentsPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtNoComment As System.Windows.Forms.RichTextBox
    Friend WithEvents lblCommentsNo As System.Windows.Forms.Label
End Class
