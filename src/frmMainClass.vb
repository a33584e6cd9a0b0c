' Main survey-editing form: it holds the designer-built controls and sets up the shared survey
' state that the rest of the class works on. The constructor first lets InitializeComponent build
' the controls. It then creates a GUIFactory, attaches the main menu, and resets the flags and
' counters in the Variables module. Next it seeds Variables.SurveyQ with a single admin-page
' question and creates a clipboard question. All of this state lives in Variables rather than on
' the form, so any code that reads Variables sees these starting values once the form exists.
' Dispose releases the components container before handing off to the base form.
Partial Public Class frmMainClass
    Inherits System.Windows.Forms.Form

    Private TickCount As Integer

    ''' <summary>
    ''' Declaring controls WithEvents lets Handles clauses elsewhere in this partial class bind to
    ''' their events. Assigning a new instance to one of these fields moves those handlers from the
    ''' old control to the new one.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txtListIndex As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TabMultipleChoice As System.Windows.Forms.TabControl
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents cbxLogicAnd As System.Windows.Forms.ComboBox
    Friend WithEvents txtLogicConst As System.Windows.Forms.TextBox
    Friend WithEvents btnLogicOK As System.Windows.Forms.Button
    Friend WithEvents btnLogicCancel As System.Windows.Forms.Button
    Friend WithEvents btnLogic As System.Windows.Forms.Button
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents txtErrorMsg As System.Windows.Forms.TextBox
    Friend WithEvents txtQ1Logic As System.Windows.Forms.TextBox
    Friend WithEvents cbxCompare As System.Windows.Forms.ComboBox
    Friend WithEvents lblPlus As System.Windows.Forms.Label
    Friend WithEvents lblIF As System.Windows.Forms.Label
    Friend WithEvents cbxQ2Logic As System.Windows.Forms.ComboBox
    Friend WithEvents mnuEditAddLogic As System.Windows.Forms.MenuItem
    Friend WithEvents gpbSurvey As System.Windows.Forms.GroupBox
    Friend WithEvents lblQuestions As System.Windows.Forms.Label
    Friend WithEvents gpbQuestion As System.Windows.Forms.GroupBox
    Friend WithEvents gpbLogic As System.Windows.Forms.GroupBox
    Friend WithEvents txtQuestionText As System.Windows.Forms.TextBox
    Friend WithEvents lblQuestionText As System.Windows.Forms.Label
    Friend WithEvents lblQuestionSound As System.Windows.Forms.Label
    Friend WithEvents txtQuestionSound As System.Windows.Forms.TextBox
    Friend WithEvents myErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents mnuEditSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents lblAnswers As System.Windows.Forms.Label
    Friend WithEvents txtQuestions As System.Windows.Forms.TextBox
    Friend WithEvents txtAnswers As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblAnswerType As System.Windows.Forms.Label
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileClose As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents txtSurveyTitle As System.Windows.Forms.TextBox
    Friend WithEvents cbxQType As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' Field initializers run after MyBase.New() and before the rest of the constructor body, so
    ''' this admin-question form exists before InitializeComponent runs.
    ''' </summary>
    Private frmAdminQ As New frmAdminQclass
    ''' <summary>
    ''' Stays Nothing until the constructor assigns it, so nothing should use it earlier in
    ''' construction.
    ''' </summary>
    Private myFactory As Factory.GUIFactory

    Friend WithEvents gpbMultipleChoice As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents gpbTrueFalse As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gpbLabel As System.Windows.Forms.GroupBox
    Friend WithEvents mnuEditCut As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxNextQTrue As System.Windows.Forms.ComboBox
    Friend WithEvents cbxNextQFalse As System.Windows.Forms.ComboBox
    Friend WithEvents cbxNextQLabel As System.Windows.Forms.ComboBox
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents gpbFillIn As System.Windows.Forms.GroupBox
    Friend WithEvents cbxNextQFillIn As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPrompt As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtLengthFillIn As System.Windows.Forms.TextBox
    Friend WithEvents mnuEditChkDup As System.Windows.Forms.MenuItem
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtQID As System.Windows.Forms.TextBox
    Friend WithEvents cbxContinue As System.Windows.Forms.CheckBox
    Friend WithEvents gpbMatrix As System.Windows.Forms.GroupBox
    Friend WithEvents cbxNextQMatrix As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cbxNextQMatrix2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtMatrixHeader As System.Windows.Forms.TextBox
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.MenuItem
    Friend WithEvents txtQNum As System.Windows.Forms.TextBox
    Friend WithEvents mnuEditPaste As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEditInsert As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents cbxNextQNotSure As System.Windows.Forms.ComboBox
    Friend WithEvents lblNotSure As System.Windows.Forms.Label
    Friend WithEvents mnuEditDelete As System.Windows.Forms.MenuItem
    Friend WithEvents lblSizeBold As System.Windows.Forms.Label
    Friend WithEvents lblSize As System.Windows.Forms.Label
    Friend WithEvents lblAnswer As System.Windows.Forms.Label
    Friend WithEvents cbxPageBrk As System.Windows.Forms.CheckBox
    Friend WithEvents txtValueTrue As System.Windows.Forms.TextBox
    Friend WithEvents mnuFilePrint As System.Windows.Forms.MenuItem
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtValueFalse As System.Windows.Forms.TextBox
    Friend WithEvents txtValueNotSure As System.Windows.Forms.TextBox
    Friend WithEvents cbxAdmin As System.Windows.Forms.CheckBox
    Friend WithEvents gpbList As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cbxNextQList As System.Windows.Forms.ComboBox
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents cbxList As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents mnuFilePrintSet As System.Windows.Forms.MenuItem
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtValueList As System.Windows.Forms.TextBox
    Friend WithEvents mnuFilePreload As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents btnMoveDn As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents cbxGoTo As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents cbxQID As System.Windows.Forms.CheckBox
    Friend WithEvents mnuFileSep3 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The print document and both dialogs are needed by the Print and Print Setup menu items. Page
    ''' tracking starts from Variables.printQuestion and Variables.pageNum, which the constructor
    ''' resets.
    ''' </summary>
    Friend WithEvents thePrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog

    ''' <summary>
    ''' Container for designer components that need disposal. Dispose releases it only when it is
    ''' not Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Order matters here: the base form is built first, then the controls, then the shared survey
    ''' state that the menus and editors work on.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        myFactory = New Factory.GUIFactory
        ' Done after InitializeComponent, which builds the form's components, so the menu is set
        ' on a fully built form.
        Menu = MainMenu1
        ' Each new form resets the shared Variables flags: question IDs not shown, printing
        ' starting at question 1 with page counter 0, and no file marked as open.
        Variables.ShowQID = False
        Variables.printQuestion = 1
        Variables.pageNum = 0
        Variables.bolFileOpen = False
        ' Puts back the normal pointer in case a wait cursor was showing while the form loaded.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' New Question(0) {} gives an array with upper bound 0, which holds exactly one element at
        ' index 0. A fresh survey therefore always has one slot before anything is loaded.
        Variables.SurveyQ = New Question(0) {}
        ' Fills that only slot with question "Q000", so SurveyQ(0) is never Nothing after
        ' construction.
        Variables.SurveyQ(0) = New Question("Q000", 1)
        ' The first question of a new survey is marked as the admin page.
        Variables.SurveyQ(0).AdminPage = True
        ' Gives the clipboard slot a real Question object from the start, so it is not Nothing
        ' before anything has been copied.
        Variables.ClipboardQuestion = New Question("CLPBD", 1)
        ' Handles pending window messages before the constructor returns, so the form can repaint
        ' while it is still being set up.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' disposing is True when Dispose is called directly and False when called from the finalizer.
    ''' Managed components are released only in the first case, because during finalization they may
    ''' already have been collected.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Always called, whichever branch ran, so the base Form still releases its own window and
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
