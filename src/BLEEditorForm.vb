<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BLEEditorForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is a Friend WithEvents field, so any Handles clause binds to the field rather
    ''' than to one control instance. Assigning a new control to the field moves its handlers to the
    ''' new instance. Renaming a field here also means renaming it in every Handles clause and in
    ''' the designer code, or the project no longer compiles.
    ''' </summary>
    Friend WithEvents btnDisplay As System.Windows.Forms.Button
    Friend WithEvents b1 As System.Windows.Forms.Button
    Friend WithEvents b2 As System.Windows.Forms.Button
    Friend WithEvents b3 As System.Windows.Forms.Button
    Friend WithEvents b4 As System.Windows.Forms.Button
    Friend WithEvents b5 As System.Windows.Forms.Button
    Friend WithEvents b6 As System.Windows.Forms.Button
    Friend WithEvents b7 As System.Windows.Forms.Button
    Friend WithEvents b8 As System.Windows.Forms.Button
    Friend WithEvents b9 As System.Windows.Forms.Button
    Friend WithEvents b10 As System.Windows.Forms.Button
    Friend WithEvents b11 As System.Windows.Forms.Button
    Friend WithEvents b12 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lvBleCommands As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents bColor As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbP5 As System.Windows.Forms.TextBox
    Friend WithEvents lP5 As System.Windows.Forms.Label
    Friend WithEvents tbP4 As System.Windows.Forms.TextBox
    Friend WithEvents lP4 As System.Windows.Forms.Label
    Friend WithEvents tbP3 As System.Windows.Forms.TextBox
    Friend WithEvents lP3 As System.Windows.Forms.Label
    Friend WithEvents tbP2 As System.Windows.Forms.TextBox
    Friend WithEvents lP2 As System.Windows.Forms.Label
    Friend WithEvents tbP1 As System.Windows.Forms.TextBox
    Friend WithEvents lP1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbP6 As System.Windows.Forms.TextBox
    Friend WithEvents lP6 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents btnMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnMoveDown As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents cbCommand As System.Windows.Forms.ComboBox
    Friend WithEvents tbVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents tbJoyBarBottomLedId As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tbJoyBarTopLedId As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tbJoyBarOneLedId As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cbJoyBarMode2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbJoyBarMode1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents rtbLog As System.Windows.Forms.RichTextBox
    Friend WithEvents lvColorLeds As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvLeds As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnClearLog As System.Windows.Forms.Button
    Friend WithEvents cmsCommandsList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertNewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents lvSkeepCommands As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SplitContainer6 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label26 As System.Windows.Forms.Label

    ' This variables contains ranges values. It is usefull for ramp commands.
    Public StartR As Integer
    ''' <summary>
    ''' These are public fields, and this class does not check them. Any code holding a reference to
    ''' the form can change a ramp's start or end values at any time.
    ''' </summary>
    Public StartG As Integer
    Public StartB As Integer

    Public EndR As Integer
    Public EndG As Integer
    Public EndB As Integer

    ''' <summary>
    ''' This is a public field like the range values. It starts at 0, the Integer default, until
    ''' something assigns it.
    ''' </summary>
    Public timeToSleepInMC As Integer


    ' Global var. contains the tablets file name with path name.
    Private sFileName As String = Nothing

    ' Global var. contains the tablets file name without path name.
    Private sFileNameShort As String = Nothing

    ' Alpha value range from 0 to 100%. Value 100% means that all range will be showing orange color at the end.
    ' At the beginning of range, there will be yellow color. Value 50% means the center of range.
    Public TimeToAlpfha As Integer

    ' Indicates that file is just loaded, or not. It's a little trick, when we load file, values will be loaded 
    ' from file into textboxes and comboboxes. So this changes will make a trigers show a unsaved data question.
    ' Loading cycle is very simple: 1) try to load values from file into textboxes and comboboxes; 
    ' 2) set bLoad_ to true; 3)If trigers is off and not show unsaved data question; 4) change back to false;
    Private bLoad_ As Boolean = False

    ' Array List for copy and paste
    Private arrCopy_ As New ArrayList

    ' Indicates that commands should be deleted (stop),  because of error, or other reason.
    Private bStop_ As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before anything else in the constructor. Every WithEvents
    ''' control field below is Nothing until it has run. Handlers declared with Handles are only
    ''' attached once the field is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure MyBase.Dispose always runs, even if disposing the component
        ' container throws, so the form and its controls are still released.
        Try
            ' components may be Nothing, so it has to be checked before Dispose is called. When
            ' disposing is False the call comes from the finalizer, and managed objects such as
            ' the container must not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
