' Holds the form's controls and components as Friend WithEvents fields, so any method of this
' class with a Handles clause naming one of these fields is bound to whatever object that field
' currently holds.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these fields are declared WithEvents, assigning a new object detaches Handles-bound
    ''' methods from the old object and attaches them to the new one; assigning Nothing leaves those
    ''' methods unattached.
    ''' </summary>
    Friend WithEvents gm As System.Windows.Forms.DataGridView
    Friend WithEvents gn As System.Windows.Forms.Label
    Friend WithEvents go As System.Windows.Forms.Label
    Friend WithEvents gp As System.Windows.Forms.Button
    Friend WithEvents gq As System.Windows.Forms.ProgressBar
    Friend WithEvents gr As System.Windows.Forms.Panel
    Friend WithEvents gs As System.Windows.Forms.Button
    ''' <summary>
    ''' An OpenFileDialog is a component rather than a child control, so it is shown modally through
    ''' ShowDialog instead of appearing on the form.
    ''' </summary>
    Friend WithEvents gt As System.Windows.Forms.OpenFileDialog
    Friend WithEvents gu As System.Windows.Forms.TextBox
    Friend WithEvents gv As System.Windows.Forms.Button
    Friend WithEvents gw As System.Windows.Forms.ComboBox
    Friend WithEvents gx As System.Windows.Forms.Button
    Friend WithEvents gy As System.Windows.Forms.Button
    Friend WithEvents gz As System.Windows.Forms.Button
    Friend WithEvents ha As System.Windows.Forms.DateTimePicker
    Friend WithEvents hb As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' A ToolTip holds text for other controls, set per control through SetToolTip, rather than
    ''' showing anything itself.
    ''' </summary>
    Friend WithEvents hc As System.Windows.Forms.ToolTip
    Friend WithEvents hd As System.Windows.Forms.GroupBox
    Friend WithEvents he As System.Windows.Forms.Label
    Friend WithEvents hf As System.Windows.Forms.CheckBox
    Friend WithEvents hg As System.Windows.Forms.CheckBox
    Friend WithEvents hh As System.Windows.Forms.Label
    Friend WithEvents hi As System.Windows.Forms.Label
    Friend WithEvents hj As System.Windows.Forms.Button
    Friend WithEvents hk As System.Windows.Forms.Label
    Friend WithEvents hl As System.Windows.Forms.Label
    ''' <summary>
    ''' Menu items are not controls; each item lives in the strip's Items or a parent item's
    ''' DropDownItems.
    ''' </summary>
    Friend WithEvents hm As System.Windows.Forms.MenuStrip
    Friend WithEvents hn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ho As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ht As System.Windows.Forms.Button
    ''' <summary>
    ''' DoWork handlers for a BackgroundWorker run on a pool thread and must not touch these
    ''' controls directly, whereas ProgressChanged and RunWorkerCompleted are raised on the UI
    ''' thread when the worker is started from it.
    ''' </summary>
    Friend WithEvents hu As System.ComponentModel.BackgroundWorker
    Friend WithEvents hv As System.Windows.Forms.Button
    Friend WithEvents hw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hx As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hz As System.Windows.Forms.Label
    Friend WithEvents ia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ib As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents id As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ih As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ii As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ij As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ik As System.Windows.Forms.Label
    Friend WithEvents il As System.Windows.Forms.CheckBox
End Class
