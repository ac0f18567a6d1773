' Declares the controls of an editor window as Friend WithEvents fields. These include file and
' font dialogs, a menu strip with its items, three tool strips holding buttons, labels, text boxes
' and a combo box, and a tab control. Alongside them sit a few plain state fields: two highlight
' colors, a change-suppression flag, a page index, a saved selection and a history string. A
' relative folder constant completes the class. Importing System.Drawing.Printing lets printing
' types be named without their namespace.
Imports System.Drawing.Printing

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, methods can bind through Handles clauses. Assigning a different control to
    ''' one of these fields moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' OpenFileDialog1 and SaveFileDialog1 are separate dialog objects, so each keeps its own
    ''' FileName and InitialDirectory between showings for as long as the field holds the same
    ''' instance.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' ToolStrip, ToolStrip1 and ToolStrip2 are three distinct strips; a ToolStripItem belongs to
    ''' only one owner at a time, so adding a button to another strip's Items removes it from the
    ''' first.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFileOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbFileSave As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Separators carry no behavior and only group items visually; their numeric suffixes say
    ''' nothing about their order on screen.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Top-level items such as FileMenu hold their entries in DropDownItems; a Handles clause on a
    ''' parent item fires for a click on that item, not for clicks on its children.
    ''' </summary>
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' When TabControl2 has no pages, its SelectedIndex is -1 and SelectedTab is Nothing, so
    ''' anything reading the current tab must allow for an empty control.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewFeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' WordWrapToolStripMenuItem and btnWordWrap are separate controls whose Checked states are
    ''' independent; nothing in these declarations keeps them in step.
    ''' </summary>
    Friend WithEvents WordWrapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The three font-size menu items and tscBoxFontSize are unrelated objects as declared, so
    ''' checking one menu item neither unchecks the others nor changes the combo box.
    ''' </summary>
    Friend WithEvents mnuFontSmall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFontMedium As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFontLarge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbLoad As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNextPause As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPreviousPause As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsmnuComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuUncomment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCommentSelection As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUncommentSelection As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCloseTab As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFindPrevious As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' When the box is blank, a ToolStripTextBox's Text reads as an empty string rather than
    ''' Nothing, so a length check on FindText or ReplaceText is enough to detect a blank entry.
    ''' </summary>
    Friend WithEvents FindText As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnReplace As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReplaceText As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tslFind As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' ToolStripLabel.Text is a String, so numeric line and column values shown in InfoLine and
    ''' InfoCol are converted to text before display.
    ''' </summary>
    Friend WithEvents InfoLine As System.Windows.Forms.ToolStripLabel
    Friend WithEvents InfoCol As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tslColumn As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnWordWrap As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbIndentAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbIndentRemove As System.Windows.Forms.ToolStripButton
    Friend WithEvents HighlightKeywordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tslRepWith As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' A ToolStripComboBox returns its entry through SelectedItem as Object and reports
    ''' SelectedIndex -1 when nothing is chosen; a size parsed from it has to handle that case and
    ''' non-numeric text.
    ''' </summary>
    Friend WithEvents tscBoxFontSize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents FileHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The five shortcut items are separate fields, and the first is named mnuShortcut1a rather
    ''' than mnuShortcut1, so a name built from a counter 1 to 5 would not match it.
    ''' </summary>
    Friend WithEvents mnuShortcut1a As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShortcut2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShortcut3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShortcut4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShortcut5 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' btnReplaceAll and ReplaceAllToolStripMenuItem are distinct objects; one handler can serve
    ''' both by naming both in a single Handles clause, with sender telling them apart.
    ''' </summary>
    Friend WithEvents btnReplaceAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReplaceAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Color is a structure, so both highlight colors are Color.Empty until assigned.
    ''' </summary>
    Public HighlightColor As Color
    ''' <summary>
    ''' Public fields, unlike properties, raise no change notification, so assigning a new color
    ''' here repaints nothing by itself.
    ''' </summary>
    Public HighlightColor_1 As Color
    ''' <summary>
    ''' Dim at class level makes a field Private. This flag starts as False.
    ''' </summary>
    Dim IgnoreChanges As Boolean
    ''' <summary>
    ''' TopPage starts at 0 until assigned.
    ''' </summary>
    Dim TopPage As Integer
    ''' <summary>
    ''' Both selection fields start at 0, which is also a valid selection start.
    ''' </summary>
    Dim InitialSelectionLength As Integer
    ''' <summary>
    ''' Start and length together describe one selection: a length of 0 means a caret with nothing
    ''' selected, so start 12 with length 0 places the caret before the thirteenth character, and
    ''' start 12 with length 5 covers characters 13 through 17.
    ''' </summary>
    Dim InitialSelectionStart As Integer
    ''' <summary>
    ''' openedfilehistory is Nothing, not an empty string, until assigned.
    ''' </summary>
    Dim openedfilehistory As String

    ''' <summary>
    ''' This path has no drive or root, so a file API resolves it against the process's current
    ''' directory rather than the program folder. The trailing backslash lets a file name be
    ''' appended directly.
    ''' </summary>
    Public Const gDmpFilePath As String = "communication\history\"

End Class
