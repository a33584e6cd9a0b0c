Option Strict Off
Option Explicit On 

Partial Public Class frmMainClass
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMainClass))
        Me.gpbSurvey = New System.Windows.Forms.GroupBox()
        Me.txtSurveyTitle = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtQuestions = New System.Windows.Forms.TextBox()
        Me.lblQuestions = New System.Windows.Forms.Label()
        Me.cbxQID = New System.Windows.Forms.CheckBox()
        Me.gpbQuestion = New System.Windows.Forms.GroupBox()
        Me.btnLogic = New System.Windows.Forms.Button()
        Me.txtQNum = New System.Windows.Forms.TextBox()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cbxGoTo = New System.Windows.Forms.ComboBox()
        Me.cbxAdmin = New System.Windows.Forms.CheckBox()
        Me.cbxPageBrk = New System.Windows.Forms.CheckBox()
        Me.cbxContinue = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtQID = New System.Windows.Forms.TextBox()
        Me.cbxQType = New System.Windows.Forms.ComboBox()
        Me.lblAnswerType = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtAnswers = New System.Windows.Forms.TextBox()
        Me.lblAnswers = New System.Windows.Forms.Label()
        Me.lblQuestionSound = New System.Windows.Forms.Label()
        Me.txtQuestionSound = New System.Windows.Forms.TextBox()
        Me.txtQuestionText = New System.Windows.Forms.TextBox()
        Me.lblQuestionText = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuFileNew = New System.Windows.Forms.MenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.MenuItem()
        Me.mnuFileClose = New System.Windows.Forms.MenuItem()
        Me.mnuFileSep1 = New System.Windows.Forms.MenuItem()
        Me.mnuFileSave = New System.Windows.Forms.MenuItem()
        Me.mnuFileSaveAs = New System.Windows.Forms.MenuItem()
        Me.mnuFileSep2 = New System.Windows.Forms.MenuItem()
        Me.mnuFilePrintSet = New System.Windows.Forms.MenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.MenuItem()
        Me.mnuFileSep3 = New System.Windows.Forms.MenuItem()
        Me.mnuFilePreload = New System.Windows.Forms.MenuItem()
        Me.mnuFileExit = New System.Windows.Forms.MenuItem()
        Me.mnuEdit = New System.Windows.Forms.MenuItem()
        Me.mnuEditChkDup = New System.Windows.Forms.MenuItem()
        Me.mnuEditAddLogic = New System.Windows.Forms.MenuItem()
        Me.mnuEditSep1 = New System.Windows.Forms.MenuItem()
        Me.mnuEditCut = New System.Windows.Forms.MenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.MenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.MenuItem()
        Me.mnuEditSep2 = New System.Windows.Forms.MenuItem()
        Me.mnuEditInsert = New System.Windows.Forms.MenuItem()
        Me.mnuEditDelete = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.gpbMultipleChoice = New System.Windows.Forms.GroupBox()
        Me.TabMultipleChoice = New System.Windows.Forms.TabControl()
        Me.cbxNextQTrue = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gpbTrueFalse = New System.Windows.Forms.GroupBox()
        Me.txtValueNotSure = New System.Windows.Forms.TextBox()
        Me.txtValueFalse = New System.Windows.Forms.TextBox()
        Me.txtValueTrue = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cbxNextQNotSure = New System.Windows.Forms.ComboBox()
        Me.lblNotSure = New System.Windows.Forms.Label()
        Me.cbxNextQFalse = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.gpbLabel = New System.Windows.Forms.GroupBox()
        Me.cbxNextQLabel = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gpbFillIn = New System.Windows.Forms.GroupBox()
        Me.txtLengthFillIn = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cbxNextQFillIn = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPrompt = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.gpbMatrix = New System.Windows.Forms.GroupBox()
        Me.cbxNextQMatrix2 = New System.Windows.Forms.ComboBox()
        Me.txtMatrixHeader = New System.Windows.Forms.TextBox()
        Me.cbxNextQMatrix = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblSizeBold = New System.Windows.Forms.Label()
        Me.lblSize = New System.Windows.Forms.Label()
        Me.lblAnswer = New System.Windows.Forms.Label()
        Me.gpbList = New System.Windows.Forms.GroupBox()
        Me.txtListIndex = New System.Windows.Forms.TextBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnMoveDn = New System.Windows.Forms.Button()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.cbxNextQList = New System.Windows.Forms.ComboBox()
        Me.cbxList = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtValueList = New System.Windows.Forms.TextBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.thePrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.myErrorProvider = New System.Windows.Forms.ErrorProvider()
        Me.gpbLogic = New System.Windows.Forms.GroupBox()
        Me.btnLogicOK = New System.Windows.Forms.Button()
        Me.btnLogicCancel = New System.Windows.Forms.Button()
        Me.txtErrorMsg = New System.Windows.Forms.TextBox()
        Me.txtQ1Logic = New System.Windows.Forms.TextBox()
        Me.cbxCompare = New System.Windows.Forms.ComboBox()
        Me.cbxLogicAnd = New System.Windows.Forms.ComboBox()
        Me.lblPlus = New System.Windows.Forms.Label()
        Me.lblIF = New System.Windows.Forms.Label()
        Me.txtLogicConst = New System.Windows.Forms.TextBox()
        Me.cbxQ2Logic = New System.Windows.Forms.ComboBox()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.gpbSurvey.SuspendLayout()
        Me.gpbQuestion.SuspendLayout()
        Me.gpbMultipleChoice.SuspendLayout()
        Me.gpbTrueFalse.SuspendLayout()
        Me.gpbLabel.SuspendLayout()
        Me.gpbFillIn.SuspendLayout()
        Me.gpbMatrix.SuspendLayout()
        Me.gpbList.SuspendLayout()
        Me.gpbLogic.SuspendLayout()
        Me.SuspendLayout()
        '
        'gpbSurvey
        '
        Me.gpbSurvey.Controls.Add(Me.txtSurveyTitle)
        Me.gpbSurvey.Controls.Add(Me.lblTitle)
        Me.gpbSurvey.Controls.Add(Me.txtQuestions)
        Me.gpbSurvey.Controls.Add(Me.lblQuestions)
        Me.gpbSurvey.Controls.Add(Me.cbxQID)
        Me.gpbSurvey.Enabled = False
        Me.gpbSurvey.Location = New System.Drawing.Point(8, 0)
        Me.gpbSurvey.Name = "gpbSurvey"
        Me.gpbSurvey.Size = New System.Drawing.Size(504, 66)
        Me.gpbSurvey.TabIndex = 0
        Me.gpbSurvey.TabStop = False
        Me.gpbSurvey.Text = "Overall Survey"
        '
        'txtSurveyTitle
        '
        Me.txtSurveyTitle.Location = New System.Drawing.Point(80, 16)
        Me.txtSurveyTitle.MaxLength = 128
        Me.txtSurveyTitle.Name = "txtSurveyTitle"
        Me.txtSurveyTitle.Size = New System.Drawing.Size(256, 20)
        Me.txtSurveyTitle.TabIndex = 1
        Me.txtSurveyTitle.Text = ""
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(8, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(64, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Survey Title"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQuestions
        '
        Me.txtQuestions.Location = New System.Drawing.Point(464, 16)
        Me.txtQuestions.MaxLength = 3
        Me.txtQuestions.Name = "txtQuestions"
        Me.txtQuestions.Size = New System.Drawing.Size(32, 20)
        Me.txtQuestions.TabIndex = 2
        Me.txtQuestions.Text = ""
        '
        'lblQuestions
        '
        Me.lblQuestions.Location = New System.Drawing.Point(344, 16)
        Me.lblQuestions.Name = "lblQuestions"
        Me.lblQuestions.Size = New System.Drawing.Size(120, 24)
        Me.lblQuestions.TabIndex = 0
        Me.lblQuestions.Text = "How many Questions?"
        Me.lblQuestions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxQID
        '
        Me.cbxQID.Location = New System.Drawing.Point(80, 40)
        Me.cbxQID.Name = "cbxQID"
        Me.cbxQID.Size = New System.Drawing.Size(72, 24)
        Me.cbxQID.TabIndex = 3
        Me.cbxQID.TabStop = False
        Me.cbxQID.Text = "Print QID"
        '
        'gpbQuestion
        '
        Me.gpbQuestion.Controls.Add(Me.btnLogic)
        Me.gpbQuestion.Controls.Add(Me.txtQNum)
        Me.gpbQuestion.Controls.Add(Me.btnGo)
        Me.gpbQuestion.Controls.Add(Me.Label38)
        Me.gpbQuestion.Controls.Add(Me.cbxGoTo)
        Me.gpbQuestion.Controls.Add(Me.cbxAdmin)
        Me.gpbQuestion.Controls.Add(Me.cbxPageBrk)
        Me.gpbQuestion.Controls.Add(Me.cbxContinue)
        Me.gpbQuestion.Controls.Add(Me.Label32)
        Me.gpbQuestion.Controls.Add(Me.txtQID)
        Me.gpbQuestion.Controls.Add(Me.cbxQType)
        Me.gpbQuestion.Controls.Add(Me.lblAnswerType)
        Me.gpbQuestion.Controls.Add(Me.btnBrowse)
        Me.gpbQuestion.Controls.Add(Me.txtAnswers)
        Me.gpbQuestion.Controls.Add(Me.lblAnswers)
        Me.gpbQuestion.Controls.Add(Me.lblQuestionSound)
        Me.gpbQuestion.Controls.Add(Me.txtQuestionSound)
        Me.gpbQuestion.Controls.Add(Me.txtQuestionText)
        Me.gpbQuestion.Controls.Add(Me.lblQuestionText)
        Me.gpbQuestion.Location = New System.Drawing.Point(8, 64)
        Me.gpbQuestion.Name = "gpbQuestion"
        Me.gpbQuestion.Size = New System.Drawing.Size(504, 224)
        Me.gpbQuestion.TabIndex = 3
        Me.gpbQuestion.TabStop = False
        Me.gpbQuestion.Text = "Question 1"
        Me.gpbQuestion.Visible = False
        '
        'btnLogic
        '
        Me.btnLogic.Location = New System.Drawing.Point(424, 16)
        Me.btnLogic.Name = "btnLogic"
        Me.btnLogic.Size = New System.Drawing.Size(64, 24)
        Me.btnLogic.TabIndex = 24
        Me.btnLogic.Text = "AddLogic"
        '
        'txtQNum
        '
        Me.txtQNum.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtQNum.CausesValidation = False
        Me.txtQNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtQNum.Location = New System.Drawing.Point(184, 57)
        Me.txtQNum.Name = "txtQNum"
        Me.txtQNum.ReadOnly = True
        Me.txtQNum.Size = New System.Drawing.Size(32, 20)
        Me.txtQNum.TabIndex = 23
        Me.txtQNum.Text = ""
        Me.txtQNum.Visible = False
        '
        'btnGo
        '
        Me.btnGo.Location = New System.Drawing.Point(456, 56)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(32, 23)
        Me.btnGo.TabIndex = 22
        Me.btnGo.Text = "GO"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(232, 55)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(96, 24)
        Me.Label38.TabIndex = 21
        Me.Label38.Text = "GoTo Question ID"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxGoTo
        '
        Me.cbxGoTo.Location = New System.Drawing.Point(336, 57)
        Me.cbxGoTo.Name = "cbxGoTo"
        Me.cbxGoTo.Size = New System.Drawing.Size(121, 21)
        Me.cbxGoTo.TabIndex = 20
        '
        'cbxAdmin
        '
        Me.cbxAdmin.Location = New System.Drawing.Point(376, 192)
        Me.cbxAdmin.Name = "cbxAdmin"
        Me.cbxAdmin.Size = New System.Drawing.Size(120, 24)
        Me.cbxAdmin.TabIndex = 19
        Me.cbxAdmin.TabStop = False
        Me.cbxAdmin.Text = "Admin Page Only"
        '
        'cbxPageBrk
        '
        Me.cbxPageBrk.Location = New System.Drawing.Point(288, 192)
        Me.cbxPageBrk.Name = "cbxPageBrk"
        Me.cbxPageBrk.Size = New System.Drawing.Size(112, 24)
        Me.cbxPageBrk.TabIndex = 18
        Me.cbxPageBrk.TabStop = False
        Me.cbxPageBrk.Text = "Page Break"
        '
        'cbxContinue
        '
        Me.cbxContinue.Location = New System.Drawing.Point(176, 192)
        Me.cbxContinue.Name = "cbxContinue"
        Me.cbxContinue.Size = New System.Drawing.Size(108, 24)
        Me.cbxContinue.TabIndex = 8
        Me.cbxContinue.TabStop = False
        Me.cbxContinue.Text = "Continue Matrix"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(8, 55)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 24)
        Me.Label32.TabIndex = 17
        Me.Label32.Text = "Question ID"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQID
        '
        Me.txtQID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtQID.Location = New System.Drawing.Point(96, 57)
        Me.txtQID.MaxLength = 8
        Me.txtQID.Name = "txtQID"
        Me.txtQID.Size = New System.Drawing.Size(88, 20)
        Me.txtQID.TabIndex = 2
        Me.txtQID.Text = ""
        '
        'cbxQType
        '
        Me.cbxQType.Items.AddRange(New Object() {"Section Header", "Label", "Multiple Choice (Choose One)", "Multiple Choice (Choose Multiple)", "Matrix Column Header", "True/False", "List", "Fill-In"})
        Me.cbxQType.Location = New System.Drawing.Point(184, 18)
        Me.cbxQType.Name = "cbxQType"
        Me.cbxQType.Size = New System.Drawing.Size(224, 21)
        Me.cbxQType.TabIndex = 6
        '
        'lblAnswerType
        '
        Me.lblAnswerType.Location = New System.Drawing.Point(96, 16)
        Me.lblAnswerType.Name = "lblAnswerType"
        Me.lblAnswerType.Size = New System.Drawing.Size(104, 24)
        Me.lblAnswerType.TabIndex = 13
        Me.lblAnswerType.Text = "Question Type?"
        Me.lblAnswerType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(312, 160)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(56, 24)
        Me.btnBrowse.TabIndex = 4
        Me.btnBrowse.Text = "Browse"
        '
        'txtAnswers
        '
        Me.txtAnswers.Location = New System.Drawing.Point(120, 194)
        Me.txtAnswers.MaxLength = 3
        Me.txtAnswers.Name = "txtAnswers"
        Me.txtAnswers.Size = New System.Drawing.Size(32, 20)
        Me.txtAnswers.TabIndex = 7
        Me.txtAnswers.Text = ""
        '
        'lblAnswers
        '
        Me.lblAnswers.Location = New System.Drawing.Point(8, 192)
        Me.lblAnswers.Name = "lblAnswers"
        Me.lblAnswers.Size = New System.Drawing.Size(120, 24)
        Me.lblAnswers.TabIndex = 9
        Me.lblAnswers.Text = "How many Answers?"
        Me.lblAnswers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQuestionSound
        '
        Me.lblQuestionSound.Location = New System.Drawing.Point(8, 160)
        Me.lblQuestionSound.Name = "lblQuestionSound"
        Me.lblQuestionSound.Size = New System.Drawing.Size(72, 24)
        Me.lblQuestionSound.TabIndex = 7
        Me.lblQuestionSound.Text = "WAV File"
        Me.lblQuestionSound.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQuestionSound
        '
        Me.txtQuestionSound.Location = New System.Drawing.Point(96, 162)
        Me.txtQuestionSound.Name = "txtQuestionSound"
        Me.txtQuestionSound.Size = New System.Drawing.Size(208, 20)
        Me.txtQuestionSound.TabIndex = 5
        Me.txtQuestionSound.Text = ""
        '
        'txtQuestionText
        '
        Me.txtQuestionText.Location = New System.Drawing.Point(96, 88)
        Me.txtQuestionText.Multiline = True
        Me.txtQuestionText.Name = "txtQuestionText"
        Me.txtQuestionText.Size = New System.Drawing.Size(392, 64)
        Me.txtQuestionText.TabIndex = 3
        Me.txtQuestionText.Text = ""
        '
        'lblQuestionText
        '
        Me.lblQuestionText.Location = New System.Drawing.Point(8, 88)
        Me.lblQuestionText.Name = "lblQuestionText"
        Me.lblQuestionText.Size = New System.Drawing.Size(84, 24)
        Me.lblQuestionText.TabIndex = 5
        Me.lblQuestionText.Text = "Question Text?"
        Me.lblQuestionText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuHelp})
        Me.MainMenu1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileClose, Me.mnuFileSep1, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileSep2, Me.mnuFilePrintSet, Me.mnuFilePrint, Me.mnuFileSep3, Me.mnuFilePreload, Me.mnuFileExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Index = 0
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Index = 1
        Me.mnuFileOpen.Text = "&Open"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Enabled = False
        Me.mnuFileClose.Index = 2
        Me.mnuFileClose.Text = "&Close"
        '
        'mnuFileSep1
        '
        Me.mnuFileSep1.Index = 3
        Me.mnuFileSep1.Text = "-"
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Enabled = False
        Me.mnuFileSave.Index = 4
        Me.mnuFileSave.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Enabled = False
        Me.mnuFileSaveAs.Index = 5
        Me.mnuFileSaveAs.Text = "Save&As"
        '
        'mnuFileSep2
        '
        Me.mnuFileSep2.Index = 6
        Me.mnuFileSep2.Text = "-"
        '
        'mnuFilePrintSet
        '
        Me.mnuFilePrintSet.Enabled = False
        Me.mnuFilePrintSet.Index = 7
        Me.mnuFilePrintSet.Text = "P&rinter Settings"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Enabled = False
        Me.mnuFilePrint.Index = 8
        Me.mnuFilePrint.Text = "&Print"
        '
        'mnuFileSep3
        '
        Me.mnuFileSep3.Index = 9
        Me.mnuFileSep3.Text = "-"
        '
        'mnuFilePreload
        '
        Me.mnuFilePreload.Enabled = False
        Me.mnuFilePreload.Index = 10
        Me.mnuFilePreload.Text = "&Make Preload File"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 11
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditChkDup, Me.mnuEditAddLogic, Me.mnuEditSep1, Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditSep2, Me.mnuEditInsert, Me.mnuEditDelete})
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuEditChkDup
        '
        Me.mnuEditChkDup.Index = 0
        Me.mnuEditChkDup.Text = "C&heck for Duplicates"
        '
        'mnuEditAddLogic
        '
        Me.mnuEditAddLogic.Index = 1
        Me.mnuEditAddLogic.Text = "&Add Question Logic"
        '
        'mnuEditSep1
        '
        Me.mnuEditSep1.Index = 2
        Me.mnuEditSep1.Text = "-"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Index = 3
        Me.mnuEditCut.Text = "Cu&t"
        Me.mnuEditCut.Visible = False
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Index = 4
        Me.mnuEditCopy.Text = "&Copy"
        Me.mnuEditCopy.Visible = False
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Index = 5
        Me.mnuEditPaste.Text = "&Paste"
        Me.mnuEditPaste.Visible = False
        '
        'mnuEditSep2
        '
        Me.mnuEditSep2.Index = 6
        Me.mnuEditSep2.Text = "-"
        '
        'mnuEditInsert
        '
        Me.mnuEditInsert.Index = 7
        Me.mnuEditInsert.Text = "&Insert Question"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Index = 8
        Me.mnuEditDelete.Text = "&Delete Question"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 2
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 0
        Me.mnuHelpAbout.Text = "&About VALNOLIX admin"
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(536, 392)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.TabIndex = 99
        Me.btnNext.Text = "Next"
        '
        'btnPrev
        '
        Me.btnPrev.Enabled = False
        Me.btnPrev.Location = New System.Drawing.Point(536, 360)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.TabIndex = 98
        Me.btnPrev.Text = "Previous"
        '
        'gpbMultipleChoice
        '
        Me.gpbMultipleChoice.Controls.Add(Me.TabMultipleChoice)
        Me.gpbMultipleChoice.Location = New System.Drawing.Point(8, 288)
        Me.gpbMultipleChoice.Name = "gpbMultipleChoice"
        Me.gpbMultipleChoice.Size = New System.Drawing.Size(504, 132)
        Me.gpbMultipleChoice.TabIndex = 9
        Me.gpbMultipleChoice.TabStop = False
        Me.gpbMultipleChoice.Text = "Multiple Choice"
        Me.gpbMultipleChoice.Visible = False
        '
        'TabMultipleChoice
        '
        Me.TabMultipleChoice.ItemSize = New System.Drawing.Size(53, 18)
        Me.TabMultipleChoice.Location = New System.Drawing.Point(8, 16)
        Me.TabMultipleChoice.Name = "TabMultipleChoice"
        Me.TabMultipleChoice.SelectedIndex = 0
        Me.TabMultipleChoice.Size = New System.Drawing.Size(488, 110)
        Me.TabMultipleChoice.TabIndex = 6
        '
        'cbxNextQTrue
        '
        Me.cbxNextQTrue.ItemHeight = 13
        Me.cbxNextQTrue.Items.AddRange(New Object() {"Multiple Choice", "True/False"})
        Me.cbxNextQTrue.Location = New System.Drawing.Point(160, 40)
        Me.cbxNextQTrue.Name = "cbxNextQTrue"
        Me.cbxNextQTrue.Size = New System.Drawing.Size(96, 21)
        Me.cbxNextQTrue.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 24)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "TRUE:  Next Question?"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gpbTrueFalse
        '
        Me.gpbTrueFalse.Controls.Add(Me.txtValueNotSure)
        Me.gpbTrueFalse.Controls.Add(Me.txtValueFalse)
        Me.gpbTrueFalse.Controls.Add(Me.txtValueTrue)
        Me.gpbTrueFalse.Controls.Add(Me.Label35)
        Me.gpbTrueFalse.Controls.Add(Me.cbxNextQNotSure)
        Me.gpbTrueFalse.Controls.Add(Me.lblNotSure)
        Me.gpbTrueFalse.Controls.Add(Me.cbxNextQFalse)
        Me.gpbTrueFalse.Controls.Add(Me.Label4)
        Me.gpbTrueFalse.Controls.Add(Me.cbxNextQTrue)
        Me.gpbTrueFalse.Controls.Add(Me.Label6)
        Me.gpbTrueFalse.Location = New System.Drawing.Point(8, 288)
        Me.gpbTrueFalse.Name = "gpbTrueFalse"
        Me.gpbTrueFalse.Size = New System.Drawing.Size(504, 132)
        Me.gpbTrueFalse.TabIndex = 8
        Me.gpbTrueFalse.TabStop = False
        Me.gpbTrueFalse.Text = "True/False"
        Me.gpbTrueFalse.Visible = False
        '
        'txtValueNotSure
        '
        Me.txtValueNotSure.Location = New System.Drawing.Point(288, 104)
        Me.txtValueNotSure.Name = "txtValueNotSure"
        Me.txtValueNotSure.Size = New System.Drawing.Size(56, 20)
        Me.txtValueNotSure.TabIndex = 26
        Me.txtValueNotSure.Text = ""
        Me.txtValueNotSure.Visible = False
        '
        'txtValueFalse
        '
        Me.txtValueFalse.Location = New System.Drawing.Point(288, 72)
        Me.txtValueFalse.Name = "txtValueFalse"
        Me.txtValueFalse.Size = New System.Drawing.Size(56, 20)
        Me.txtValueFalse.TabIndex = 25
        Me.txtValueFalse.Text = ""
        '
        'txtValueTrue
        '
        Me.txtValueTrue.Location = New System.Drawing.Point(288, 40)
        Me.txtValueTrue.Name = "txtValueTrue"
        Me.txtValueTrue.Size = New System.Drawing.Size(56, 20)
        Me.txtValueTrue.TabIndex = 24
        Me.txtValueTrue.Text = ""
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(288, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(40, 24)
        Me.Label35.TabIndex = 23
        Me.Label35.Text = "Value?"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxNextQNotSure
        '
        Me.cbxNextQNotSure.ItemHeight = 13
        Me.cbxNextQNotSure.Items.AddRange(New Object() {"Multiple Choice", "True/False"})
        Me.cbxNextQNotSure.Location = New System.Drawing.Point(160, 104)
        Me.cbxNextQNotSure.Name = "cbxNextQNotSure"
        Me.cbxNextQNotSure.Size = New System.Drawing.Size(96, 21)
        Me.cbxNextQNotSure.TabIndex = 19
        Me.cbxNextQNotSure.Visible = False
        '
        'lblNotSure
        '
        Me.lblNotSure.Location = New System.Drawing.Point(8, 104)
        Me.lblNotSure.Name = "lblNotSure"
        Me.lblNotSure.Size = New System.Drawing.Size(152, 24)
        Me.lblNotSure.TabIndex = 18
        Me.lblNotSure.Text = "NOT SURE:  Next Question?"
        Me.lblNotSure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNotSure.Visible = False
        '
        'cbxNextQFalse
        '
        Me.cbxNextQFalse.ItemHeight = 13
        Me.cbxNextQFalse.Items.AddRange(New Object() {"Multiple Choice", "True/False"})
        Me.cbxNextQFalse.Location = New System.Drawing.Point(160, 72)
        Me.cbxNextQFalse.Name = "cbxNextQFalse"
        Me.cbxNextQFalse.Size = New System.Drawing.Size(96, 21)
        Me.cbxNextQFalse.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 24)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "FALSE:  Next Question?"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gpbLabel
        '
        Me.gpbLabel.Controls.Add(Me.cbxNextQLabel)
        Me.gpbLabel.Controls.Add(Me.Label2)
        Me.gpbLabel.Controls.Add(Me.txtLabel)
        Me.gpbLabel.Controls.Add(Me.Label1)
        Me.gpbLabel.Location = New System.Drawing.Point(8, 288)
        Me.gpbLabel.Name = "gpbLabel"
        Me.gpbLabel.Size = New System.Drawing.Size(504, 132)
        Me.gpbLabel.TabIndex = 10
        Me.gpbLabel.TabStop = False
        Me.gpbLabel.Text = "Label"
        Me.gpbLabel.Visible = False
        '
        'cbxNextQLabel
        '
        Me.cbxNextQLabel.Location = New System.Drawing.Point(112, 16)
        Me.cbxNextQLabel.Name = "cbxNextQLabel"
        Me.cbxNextQLabel.Size = New System.Drawing.Size(96, 21)
        Me.cbxNextQLabel.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 24)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Next Question?"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(112, 64)
        Me.txtLabel.Multiline = True
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(352, 56)
        Me.txtLabel.TabIndex = 11
        Me.txtLabel.Text = ""
        Me.txtLabel.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 24)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Label Text?"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Visible = False
        '
        'gpbFillIn
        '
        Me.gpbFillIn.Controls.Add(Me.txtLengthFillIn)
        Me.gpbFillIn.Controls.Add(Me.Label23)
        Me.gpbFillIn.Controls.Add(Me.cbxNextQFillIn)
        Me.gpbFillIn.Controls.Add(Me.Label5)
        Me.gpbFillIn.Controls.Add(Me.txtPrompt)
        Me.gpbFillIn.Controls.Add(Me.Label22)
        Me.gpbFillIn.Location = New System.Drawing.Point(8, 288)
        Me.gpbFillIn.Name = "gpbFillIn"
        Me.gpbFillIn.Size = New System.Drawing.Size(504, 132)
        Me.gpbFillIn.TabIndex = 11
        Me.gpbFillIn.TabStop = False
        Me.gpbFillIn.Text = "Fill-In"
        Me.gpbFillIn.Visible = False
        '
        'txtLengthFillIn
        '
        Me.txtLengthFillIn.Location = New System.Drawing.Point(112, 80)
        Me.txtLengthFillIn.Multiline = True
        Me.txtLengthFillIn.Name = "txtLengthFillIn"
        Me.txtLengthFillIn.Size = New System.Drawing.Size(48, 20)
        Me.txtLengthFillIn.TabIndex = 22
        Me.txtLengthFillIn.Text = ""
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(24, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 16)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "Length?"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxNextQFillIn
        '
        Me.cbxNextQFillIn.Location = New System.Drawing.Point(112, 104)
        Me.cbxNextQFillIn.Name = "cbxNextQFillIn"
        Me.cbxNextQFillIn.Size = New System.Drawing.Size(96, 21)
        Me.cbxNextQFillIn.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 24)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Next Question?"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrompt
        '
        Me.txtPrompt.Location = New System.Drawing.Point(112, 16)
        Me.txtPrompt.Multiline = True
        Me.txtPrompt.Name = "txtPrompt"
        Me.txtPrompt.Size = New System.Drawing.Size(352, 56)
        Me.txtPrompt.TabIndex = 13
        Me.txtPrompt.Text = ""
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(24, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 24)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "Default?"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gpbMatrix
        '
        Me.gpbMatrix.Controls.Add(Me.cbxNextQMatrix2)
        Me.gpbMatrix.Controls.Add(Me.txtMatrixHeader)
        Me.gpbMatrix.Controls.Add(Me.cbxNextQMatrix)
        Me.gpbMatrix.Controls.Add(Me.Label33)
        Me.gpbMatrix.Controls.Add(Me.Label34)
        Me.gpbMatrix.Location = New System.Drawing.Point(8, 288)
        Me.gpbMatrix.Name = "gpbMatrix"
        Me.gpbMatrix.Size = New System.Drawing.Size(504, 132)
        Me.gpbMatrix.TabIndex = 12
        Me.gpbMatrix.TabStop = False
        Me.gpbMatrix.Text = "Continue Matrix"
        Me.gpbMatrix.Visible = False
        '
        'cbxNextQMatrix2
        '
        Me.cbxNextQMatrix2.ItemHeight = 13
        Me.cbxNextQMatrix2.Items.AddRange(New Object() {"Multiple Choice", "True/False"})
        Me.cbxNextQMatrix2.Location = New System.Drawing.Point(256, 24)
        Me.cbxNextQMatrix2.Name = "cbxNextQMatrix2"
        Me.cbxNextQMatrix2.Size = New System.Drawing.Size(96, 21)
        Me.cbxNextQMatrix2.TabIndex = 19
        Me.cbxNextQMatrix2.Visible = False
        '
        'txtMatrixHeader
        '
        Me.txtMatrixHeader.Location = New System.Drawing.Point(144, 24)
        Me.txtMatrixHeader.Name = "txtMatrixHeader"
        Me.txtMatrixHeader.Size = New System.Drawing.Size(96, 20)
        Me.txtMatrixHeader.TabIndex = 18
        Me.txtMatrixHeader.Text = ""
        '
        'cbxNextQMatrix
        '
        Me.cbxNextQMatrix.ItemHeight = 13
        Me.cbxNextQMatrix.Items.AddRange(New Object() {"Multiple Choice", "True/False"})
        Me.cbxNextQMatrix.Location = New System.Drawing.Point(144, 56)
        Me.cbxNextQMatrix.Name = "cbxNextQMatrix"
        Me.cbxNextQMatrix.Size = New System.Drawing.Size(96, 21)
        Me.cbxNextQMatrix.TabIndex = 17
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(8, 56)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(136, 24)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "Next Question?"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(8, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(136, 24)
        Me.Label34.TabIndex = 5
        Me.Label34.Text = "Matrix Header?"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSizeBold
        '
        Me.lblSizeBold.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSizeBold.Location = New System.Drawing.Point(16, 536)
        Me.lblSizeBold.Name = "lblSizeBold"
        Me.lblSizeBold.Size = New System.Drawing.Size(240, 16)
        Me.lblSizeBold.TabIndex = 100
        Me.lblSizeBold.Text = "Label35"
        Me.lblSizeBold.Visible = False
        '
        'lblSize
        '
        Me.lblSize.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSize.Location = New System.Drawing.Point(312, 440)
        Me.lblSize.Name = "lblSize"
        Me.lblSize.Size = New System.Drawing.Size(240, 80)
        Me.lblSize.TabIndex = 101
        Me.lblSize.Visible = False
        '
        'lblAnswer
        '
        Me.lblAnswer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnswer.Location = New System.Drawing.Point(16, 488)
        Me.lblAnswer.Name = "lblAnswer"
        Me.lblAnswer.Size = New System.Drawing.Size(240, 16)
        Me.lblAnswer.TabIndex = 102
        Me.lblAnswer.Visible = False
        '
        'gpbList
        '
        Me.gpbList.Controls.Add(Me.txtListIndex)
        Me.gpbList.Controls.Add(Me.btnUpdate)
        Me.gpbList.Controls.Add(Me.btnMoveDn)
        Me.gpbList.Controls.Add(Me.btnMoveUp)
        Me.gpbList.Controls.Add(Me.btnDelete)
        Me.gpbList.Controls.Add(Me.btnAdd)
        Me.gpbList.Controls.Add(Me.cbxNextQList)
        Me.gpbList.Controls.Add(Me.cbxList)
        Me.gpbList.Controls.Add(Me.Label36)
        Me.gpbList.Controls.Add(Me.Label37)
        Me.gpbList.Controls.Add(Me.Label39)
        Me.gpbList.Controls.Add(Me.txtValueList)
        Me.gpbList.Location = New System.Drawing.Point(8, 288)
        Me.gpbList.Name = "gpbList"
        Me.gpbList.Size = New System.Drawing.Size(504, 132)
        Me.gpbList.TabIndex = 103
        Me.gpbList.TabStop = False
        Me.gpbList.Text = "List"
        Me.gpbList.Visible = False
        '
        'txtListIndex
        '
        Me.txtListIndex.Location = New System.Drawing.Point(232, 72)
        Me.txtListIndex.Name = "txtListIndex"
        Me.txtListIndex.Size = New System.Drawing.Size(48, 20)
        Me.txtListIndex.TabIndex = 31
        Me.txtListIndex.Text = "txtListIndex"
        Me.txtListIndex.Visible = False
        Me.txtListIndex.WordWrap = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(8, 72)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.TabIndex = 28
        Me.btnUpdate.Text = "Update"
        '
        'btnMoveDn
        '
        Me.btnMoveDn.Location = New System.Drawing.Point(224, 104)
        Me.btnMoveDn.Name = "btnMoveDn"
        Me.btnMoveDn.TabIndex = 27
        Me.btnMoveDn.Text = "Move Dn"
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Location = New System.Drawing.Point(224, 40)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.TabIndex = 26
        Me.btnMoveUp.Text = "Move Up"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(8, 104)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 25
        Me.btnDelete.Text = "Delete"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(8, 40)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TabIndex = 23
        Me.btnAdd.Text = "Add"
        '
        'cbxNextQList
        '
        Me.cbxNextQList.Location = New System.Drawing.Point(400, 16)
        Me.cbxNextQList.Name = "cbxNextQList"
        Me.cbxNextQList.Size = New System.Drawing.Size(96, 21)
        Me.cbxNextQList.TabIndex = 22
        '
        'cbxList
        '
        Me.cbxList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cbxList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cbxList.Location = New System.Drawing.Point(96, 16)
        Me.cbxList.Name = "cbxList"
        Me.cbxList.Size = New System.Drawing.Size(120, 110)
        Me.cbxList.TabIndex = 21
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(312, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(88, 24)
        Me.Label36.TabIndex = 20
        Me.Label36.Text = "Next Question?"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(8, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(84, 24)
        Me.Label37.TabIndex = 14
        Me.Label37.Text = "Answer List"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label37.Visible = False
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(360, 48)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(40, 24)
        Me.Label39.TabIndex = 29
        Me.Label39.Text = "Value?"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtValueList
        '
        Me.txtValueList.Location = New System.Drawing.Point(400, 48)
        Me.txtValueList.Name = "txtValueList"
        Me.txtValueList.Size = New System.Drawing.Size(56, 20)
        Me.txtValueList.TabIndex = 30
        Me.txtValueList.Text = ""
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(639, 17)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        '
        'myErrorProvider
        '
        Me.myErrorProvider.ContainerControl = Me
        '
        'gpbLogic
        '
        Me.gpbLogic.Controls.Add(Me.btnLogicOK)
        Me.gpbLogic.Controls.Add(Me.btnLogicCancel)
        Me.gpbLogic.Controls.Add(Me.txtErrorMsg)
        Me.gpbLogic.Controls.Add(Me.txtQ1Logic)
        Me.gpbLogic.Controls.Add(Me.cbxCompare)
        Me.gpbLogic.Controls.Add(Me.cbxLogicAnd)
        Me.gpbLogic.Controls.Add(Me.lblPlus)
        Me.gpbLogic.Controls.Add(Me.lblIF)
        Me.gpbLogic.Controls.Add(Me.txtLogicConst)
        Me.gpbLogic.Controls.Add(Me.cbxQ2Logic)
        Me.gpbLogic.Controls.Add(Me.lblPrompt)
        Me.gpbLogic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbLogic.Location = New System.Drawing.Point(8, 64)
        Me.gpbLogic.Name = "gpbLogic"
        Me.gpbLogic.Size = New System.Drawing.Size(504, 224)
        Me.gpbLogic.TabIndex = 104
        Me.gpbLogic.TabStop = False
        Me.gpbLogic.Text = "Question Logic"
        Me.gpbLogic.Visible = False
        '
        'btnLogicOK
        '
        Me.btnLogicOK.Location = New System.Drawing.Point(336, 192)
        Me.btnLogicOK.Name = "btnLogicOK"
        Me.btnLogicOK.TabIndex = 100
        Me.btnLogicOK.Text = "OK"
        '
        'btnLogicCancel
        '
        Me.btnLogicCancel.Location = New System.Drawing.Point(416, 192)
        Me.btnLogicCancel.Name = "btnLogicCancel"
        Me.btnLogicCancel.TabIndex = 99
        Me.btnLogicCancel.Text = "Cancel"
        '
        'txtErrorMsg
        '
        Me.txtErrorMsg.Location = New System.Drawing.Point(16, 80)
        Me.txtErrorMsg.Multiline = True
        Me.txtErrorMsg.Name = "txtErrorMsg"
        Me.txtErrorMsg.Size = New System.Drawing.Size(472, 104)
        Me.txtErrorMsg.TabIndex = 10
        Me.txtErrorMsg.Text = ""
        '
        'txtQ1Logic
        '
        Me.txtQ1Logic.AutoSize = False
        Me.txtQ1Logic.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtQ1Logic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQ1Logic.Location = New System.Drawing.Point(40, 24)
        Me.txtQ1Logic.Name = "txtQ1Logic"
        Me.txtQ1Logic.ReadOnly = True
        Me.txtQ1Logic.Size = New System.Drawing.Size(112, 20)
        Me.txtQ1Logic.TabIndex = 9
        Me.txtQ1Logic.Text = ""
        '
        'cbxCompare
        '
        Me.cbxCompare.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxCompare.Items.AddRange(New Object() {"<", "<=", "=", ">=", ">", "NOT="})
        Me.cbxCompare.Location = New System.Drawing.Point(160, 24)
        Me.cbxCompare.Name = "cbxCompare"
        Me.cbxCompare.Size = New System.Drawing.Size(64, 23)
        Me.cbxCompare.TabIndex = 8
        Me.cbxCompare.Text = "<"
        '
        'cbxLogicAnd
        '
        Me.cbxLogicAnd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxLogicAnd.Items.AddRange(New Object() {".", "AND", "OR"})
        Me.cbxLogicAnd.Location = New System.Drawing.Point(432, 24)
        Me.cbxLogicAnd.Name = "cbxLogicAnd"
        Me.cbxLogicAnd.Size = New System.Drawing.Size(56, 23)
        Me.cbxLogicAnd.TabIndex = 7
        Me.cbxLogicAnd.Text = "."
        Me.cbxLogicAnd.Visible = False
        '
        'lblPlus
        '
        Me.lblPlus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlus.Location = New System.Drawing.Point(368, 24)
        Me.lblPlus.Name = "lblPlus"
        Me.lblPlus.Size = New System.Drawing.Size(16, 23)
        Me.lblPlus.TabIndex = 6
        Me.lblPlus.Text = "+"
        Me.lblPlus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIF
        '
        Me.lblIF.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIF.Location = New System.Drawing.Point(16, 24)
        Me.lblIF.Name = "lblIF"
        Me.lblIF.Size = New System.Drawing.Size(16, 23)
        Me.lblIF.TabIndex = 5
        Me.lblIF.Text = "IF"
        Me.lblIF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLogicConst
        '
        Me.txtLogicConst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogicConst.Location = New System.Drawing.Point(384, 24)
        Me.txtLogicConst.Name = "txtLogicConst"
        Me.txtLogicConst.Size = New System.Drawing.Size(32, 21)
        Me.txtLogicConst.TabIndex = 4
        Me.txtLogicConst.Text = ""
        '
        'cbxQ2Logic
        '
        Me.cbxQ2Logic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxQ2Logic.Location = New System.Drawing.Point(232, 24)
        Me.cbxQ2Logic.Name = "cbxQ2Logic"
        Me.cbxQ2Logic.Size = New System.Drawing.Size(136, 23)
        Me.cbxQ2Logic.TabIndex = 1
        '
        'lblPrompt
        '
        Me.lblPrompt.Location = New System.Drawing.Point(24, 56)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(160, 23)
        Me.lblPrompt.TabIndex = 11
        Me.lblPrompt.Text = "User Prompt if Logic True"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'frmMainClass
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(634, 448)
        Me.Controls.Add(Me.lblAnswer)
        Me.Controls.Add(Me.lblSize)
        Me.Controls.Add(Me.lblSizeBold)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.gpbSurvey)
        Me.Controls.Add(Me.gpbQuestion)
        Me.Controls.Add(Me.gpbLogic)
        Me.Controls.Add(Me.gpbMultipleChoice)
        Me.Controls.Add(Me.gpbFillIn)
        Me.Controls.Add(Me.gpbTrueFalse)
        Me.Controls.Add(Me.gpbLabel)
        Me.Controls.Add(Me.gpbMatrix)
        Me.Controls.Add(Me.gpbList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(640, 480)
        Me.Name = "frmMainClass"
        Me.Text = "VALNOLIX Admin"
        Me.gpbSurvey.ResumeLayout(False)
        Me.gpbQuestion.ResumeLayout(False)
        Me.gpbMultipleChoice.ResumeLayout(False)
        Me.gpbTrueFalse.ResumeLayout(False)
        Me.gpbLabel.ResumeLayout(False)
        Me.gpbFillIn.ResumeLayout(False)
        Me.gpbMatrix.ResumeLayout(False)
        Me.gpbList.ResumeLayout(False)
        Me.gpbLogic.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
