<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on this form receive this menu item's events.
    ''' </summary>
    Friend WithEvents mUpdateDrivers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSep14 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Class-level Dim fields are Private, while the Public fields below can be read and set from
    ''' outside the form.
    ''' </summary>
    Dim GridChange As Boolean
    Public SavedChanges As Boolean
    Public FileName As String
    Dim IsNew As Boolean

    Dim CancelWhileExit As Boolean
End Class
