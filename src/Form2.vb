<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mUpdateDrivers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mSep14 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Class-level Dim makes a field Private, so only code inside this class, across all of its
    ''' partial files, can change GridChange, IsNew and CancelWhileExit. Every Boolean field here
    ''' starts as False until code sets it.
    ''' </summary>
    Dim GridChange As Boolean
    ''' <summary>
    ''' This flag is Public, unlike the Dim flags around it, so code outside this form can read or
    ''' overwrite it.
    ''' </summary>
    Public SavedChanges As Boolean
    ''' <summary>
    ''' This field is Public and holds Nothing until it is first assigned. Calling a member such as
    ''' Length or Trim on it directly throws NullReferenceException in that state.
    ''' String.IsNullOrEmpty handles the unassigned case safely.
    ''' </summary>
    Public FileName As String
    Dim IsNew As Boolean

    Dim CancelWhileExit As Boolean
End Class
