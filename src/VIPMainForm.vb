' Declares the shared state of the main window: flags that steer saving, opening, redrawing and
' title updates, three data tables with row arrays for tabular data, grid and mouse-drag
' coordinates, the designer's control and menu references, and a native routine imported from a
' DLL. As fields of a partial class, they are visible to every other declaration of VIPMainForm,
' so any part can read or change them. Option Strict Off permits late binding and implicit
' narrowing conversions across this part of the class, while Option Explicit On still requires
' every variable to be declared.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Printing
Imports System.Windows.Forms
Partial Public Class VIPMainForm
    Inherits System.Windows.Forms.Form

    'Parts of VIP10 data introduced
    Private SaveAsClicked, FileSaveError, FileOpenError As Boolean
    ''' <summary>
    ''' Each name in a comma list sharing one As clause gets that type, so all four flags here are
    ''' Boolean and start False until code sets them.
    ''' </summary>
    Private ReturnFromDataChange, NoDraw, UserClick, NoTitle As Boolean
    ''' <summary>
    ''' Integer fields start at zero, so a position stored here reads as 0 before anything assigns
    ''' it.
    ''' </summary>
    Private DoubleSlashPos As Integer
    ''' <summary>
    ''' All three tables are Nothing until assigned, so using one before it is created throws
    ''' NullReferenceException.
    ''' </summary>
    Private TableModules, TableMatrix, TableFlow As DataTable
    ''' <summary>
    ''' Both arrays are declared without bounds and stay Nothing until an array is assigned, so
    ''' indexing them first fails.
    ''' </summary>
    Private r(), r2() As DataRow
    ''' <summary>
    ''' Grid position fields default to 0, which is also a valid first column and row index, so 0
    ''' does not mean "unset".
    ''' </summary>
    Private CurCol, CurRow As Integer
    ''' <summary>
    ''' Boolean that defaults to False, so code reading it as a pressed-button state sees "not
    ''' pressed" until set.
    ''' </summary>
    Private PmouseDown As Boolean
    ''' <summary>
    ''' All eight names share the Single type; XMouse0 and YMouse0 versus X2 and Y2 pair start and
    ''' later positions only by naming, and all begin at 0.
    ''' </summary>
    Private XMouse0, YMouse0, XMd, YMd, X2, Y2, x, y As Single
    ''' <summary>
    ''' Defaults to 0 before any use.
    ''' </summary>
    Private prCount As Integer
    ''' <summary>
    ''' All three are String and start as Nothing, not an empty string, until assigned.
    ''' </summary>
    Private msg, style, response As String

    ''' <summary>
    ''' Dim at class level declares Private fields; both share the WelsalioDrawLine type and start
    ''' as Nothing until instances are assigned.
    ''' </summary>
    Dim Draw, DrawOptimalDisplay As WelsalioDrawLine

    ''' <summary>
    ''' Defaults to False, so code that checks it sees "not loading" unless it is set explicitly.
    ''' </summary>
    Dim formLoading As Boolean
    ''' <summary>
    ''' Starts False like the other Boolean fields.
    ''' </summary>
    Private firstSoft As Boolean
    Dim DataRowModified As Boolean  'flag to indicate whether one or more elements of data have been modified

    'Flag for temporary squeezing of Table

    Dim TableSqueezed As Boolean


    ''' <summary>
    ''' A fourth DataTable field, separate from the three at the top, and Nothing until assigned.
    ''' </summary>
    Dim dt As DataTable

    ''' <summary>
    ''' WithEvents lets methods attach to these controls through Handles clauses; assigning a new
    ''' object to such a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents FinishButton As System.Windows.Forms.Button
    Friend WithEvents groupCostFunc As System.Windows.Forms.GroupBox
    Friend WithEvents OptionCost0 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionCost1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextWeight As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxModuleDataEditor As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxStatusTipFileNameDate As System.Windows.Forms.GroupBox
    Friend WithEvents LabelToolTipDataGrid As System.Windows.Forms.Label
    Friend WithEvents LabelProjectFileName As System.Windows.Forms.Label
    Friend WithEvents LabelProjectFileDate As System.Windows.Forms.Label
    Friend WithEvents ButtonExpandDataGrid As System.Windows.Forms.Button
    Friend WithEvents LabelStatusBar As System.Windows.Forms.Label
    Friend WithEvents groupModuleGraphicDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents LabelGridSize As System.Windows.Forms.Label
    Friend WithEvents textGridsize As System.Windows.Forms.TextBox
    Friend WithEvents buttonZoomAll As System.Windows.Forms.Button
    Friend WithEvents buttonPrev As System.Windows.Forms.Button
    Friend WithEvents buttonNext As System.Windows.Forms.Button
    Friend WithEvents buttonDelete As System.Windows.Forms.Button
    Friend WithEvents buttonMore As System.Windows.Forms.Button
    Friend WithEvents buttonModPad As System.Windows.Forms.Button
    Friend WithEvents LabelGrid As System.Windows.Forms.Label
    Friend WithEvents buttonPlacement As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents buttonPDPoints As System.Windows.Forms.Button
    Friend WithEvents labelToolTipPictureBox As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents LabelNoDataToDisplay As System.Windows.Forms.Label
    Friend WithEvents ButtonModuleZoomOut As System.Windows.Forms.Button
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonPad As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonAnchor As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonPD As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    ''' <summary>
    ''' MenuItem and MainMenu are the classic Windows Forms menu classes, separate from the
    ''' ToolStrip buttons above, so a command offered in both places needs both wired.
    ''' </summary>
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LabelSeed As System.Windows.Forms.Label
    Friend WithEvents PictureIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonAnalyze As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDistance As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonBoundary As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonEnclosure As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonRun As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonGenerateAR As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuIdentify As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Selects a folder rather than a file, unlike OpenFileDialog1 below.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioButtonOutputMode As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonInputMode As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuL11KEA91 As System.Windows.Forms.MenuItem
    Friend WithEvents ComboBoxSeed As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAnchor As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPD As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPad As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrntOutput As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintMod As System.Windows.Forms.MenuItem
    Friend WithEvents LabelToolTipDatgridview2 As System.Windows.Forms.Label
    ''' <summary>
    ''' IContainer groups non-visual components so they can be disposed together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A form shows a MainMenu only once it is assigned to the form's Menu property.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBoundaryConstr As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptimize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAnalyze As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The dialog keeps its FileName and Filter settings between uses while the same instance is
    ''' kept.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' Declare creates a platform invoke to a native DLL, loaded on the first call; if the DLL is
    ''' not found, a DllNotFoundException is raised at that call, not at startup. Ansi marshals the
    ''' Char array as single-byte characters, so characters outside the system code page do not
    ''' survive the conversion.
    ''' </summary>
    Private Declare Ansi Sub RALBEVOfort Lib "VIP10.DLL" (ByVal MyArray() As Char)


End Class
