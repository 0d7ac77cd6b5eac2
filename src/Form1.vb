' Declares the main window's controls and menu items, along with form-level flags and values read
' from My.Settings. Field initializers run before the constructor body, so the settings values are
' read before InitializeComponent builds the controls. The constructor then forces the grid's
' window handle into being. When the window closes, it closes form4 as well. Dispose releases the
' components container first and then the base form.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports Google.Apis.Calendar.v3.Data
Imports Google.Apis
Imports Google.Apis.Authentication.OAuth2
Imports Google.Apis.Authentication.OAuth2.DotNetOpenAuth
Imports Google.Apis.Calendar.v3
Imports DotNetOpenAuth.OAuth2

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds components that are not controls so they can be released together; Dispose checks it
    ''' for Nothing, so a form without such components is still handled.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods bind to this control's events through Handles clauses; assigning a
    ''' different object to the field moves those handlers onto the new object.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents textCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents dateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents AboutGCalToolkitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteLicenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These three flags start True, while stateFlag4 to stateFlag17 below take the Boolean default
    ''' of False.
    ''' </summary>
    Dim stateFlag1 As Boolean = True, stateFlag2 As Boolean = True, stateFlag3 As Boolean = True
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents UNLOCKFULLVERSIONToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHideHintsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Read once, when the form object is created, by looking up My.Settings with a key from paths;
    ''' CBool throws InvalidCastException if the stored value cannot be converted, which would stop
    ''' the form from being constructed. A later change to the setting does not reach this field
    ''' unless code assigns it again.
    ''' </summary>
    Dim showHints As Boolean = CBool(My.Settings(paths.showHints))
    Friend WithEvents UnlockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelaxDuplicatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportAsCSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdditiveFilteringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoVisibleTextEditsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents alldayCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents timedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents repeatsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents singlesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ShowWarningsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowCreatedDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowEndDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowLocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetAllSessionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowCalendarNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowBusyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyEventsToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents SetPreferredCalendarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyColourToVisibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowGuestsCanModifyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MacrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowRemindersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ShowDestinationCalsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowOwnersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteHighlighted As System.Windows.Forms.Button
    Friend WithEvents RedetectDuplicatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeepHighlighted As System.Windows.Forms.Button

    Friend WithEvents ToggleHighlightedGuestsCanModifyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToggleHighlightedBusyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyDefaultReminderToHighlightedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteRemindersFromHighlightedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToggleVisibleBusyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToggleVisibleGuestsCanModifyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyDefaultReminderToVisibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteRemindersFromVisibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelAllCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreOriginalRemindersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutosaveSessionOnQuitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each of stateFlag4 to stateFlag17 has no initializer, so each starts False for every new
    ''' form instance.
    ''' </summary>
    Dim stateFlag4 As Boolean
    Dim stateFlag5 As Boolean
    Dim stateFlag6 As Boolean
    Dim stateFlag7 As Boolean
    Dim stateFlag8 As Boolean
    Dim stateFlag9 As Boolean
    Dim stateFlag10 As Boolean
    Dim stateFlag11 As Boolean
    Dim stateFlag12 As Boolean
    Dim stateFlag13 As Boolean
    Dim stateFlag14 As Boolean
    Dim stateFlag15 As Boolean
    Dim stateFlag16 As Boolean
    Dim stateFlag17 As Boolean
    ''' <summary>
    ''' Like showHints, this is a snapshot of the setting taken at construction, so the same
    ''' conversion rule applies.
    ''' </summary>
    Dim autosaveSession As Boolean = CBool(My.Settings(paths.autosavesession))
    ''' <summary>
    ''' Another construction-time snapshot of a setting, converted with CBool in the same way.
    ''' </summary>
    Dim showChanges As Boolean = CBool(My.Settings(paths.showchanges))
    Friend WithEvents FilterIsCaseSensitiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Created empty for each form instance, so no list contents carry over between instances.
    ''' </summary>
    Dim indexList As New List(Of Integer)
    ''' <summary>
    ''' Read and converted the same way as the other settings fields, once per form instance.
    ''' </summary>
    Dim filterCaseSensitive As Boolean = CBool(My.Settings(paths.filtercasesensitive))
    Friend WithEvents ShowAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowTitleOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowStartTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowRepeatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowStatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Starts as an empty string and is paired with lastTextFlag1, which starts False.
    ''' </summary>
    Dim lastText1 As String = String.Empty
    Dim lastTextFlag1 As Boolean = False
    Friend WithEvents RestoreOriginalBusyFreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreOriginalGCMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowEventsColoursToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Mirrors the lastText1 and lastTextFlag1 pair with its own starting values.
    ''' </summary>
    Dim lastText2 As String = String.Empty
    Dim lastTextFlag2 As Boolean = False
    Friend WithEvents CancelColourChangesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' In Visual Basic the base constructor and every field initializer above run before this body,
    ''' so the settings lookups have already finished when InitializeComponent starts.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Under Mono the grid rebuilds its columns when its handle is made. Making it here keeps
        ' the column choices that are set before the window is first shown.
        Dim gridhandle As IntPtr = DataGridView1.Handle
    End Sub

    ''' <summary>
    ''' Closing the main window closes the Options window, the main form, which ends the program.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' FormClosed is raised only after closing has gone ahead; a FormClosing handler that
        ' cancelled the close would stop this line from running.
        form4.Close()
    End Sub

    ''' <summary>
    ''' Marks the method as non-user code, so a debugger with Just My Code enabled steps over it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if releasing the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects must not be touched, so only the base cleanup runs; components may also be
            ' Nothing when the form has no non-control components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal releases the window handle and disposes the child controls,
            ' so it runs after the components container has been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
