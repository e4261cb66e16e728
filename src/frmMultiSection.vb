' Declares the designer-managed controls and the per-section state of a multi-section form. The
' state includes twenty-three byte array fields, bData1 through bData23, alongside twenty-three
' text boxes, txtChkSum1 through txtChkSum23, plus two UI timers and a field for one background
' thread. Only field declarations are here, so every value starts at its Visual Basic default
' until other code assigns it.
Imports System.Threading
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method marked Handles on these fields receive the control's events, and
    ''' assigning a new control to a field moves those handlers to it from the old one.
    ''' </summary>
    Friend WithEvents rbSec23 As System.Windows.Forms.RadioButton
    Friend WithEvents txtMicroSec As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Timer1 and Timer2 raise Tick on the UI thread, so their handlers may touch controls
    ''' directly, unlike code running on AppendThread.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents rbSend_V As System.Windows.Forms.RadioButton
    Friend WithEvents cmbUniversalM As System.Windows.Forms.ComboBox
    Friend WithEvents btnFmBig As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 參數設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFormat As System.Windows.Forms.Button
    Friend WithEvents AAboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnCycle As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents txtTotalCS As System.Windows.Forms.TextBox
    Friend WithEvents btnTotalCS As System.Windows.Forms.Button
    ''' <summary>
    ''' The checksum boxes are declared out of numeric order, so the suffix, not the position in
    ''' this list, identifies a box.
    ''' </summary>
    Friend WithEvents txtChkSum1 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum4 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum3 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum2 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum8 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum7 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum6 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum5 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum16 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum15 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum14 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum13 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum12 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum11 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum10 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum9 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum23 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum22 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum21 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum20 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum19 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum18 As System.Windows.Forms.TextBox
    Friend WithEvents txtChkSum17 As System.Windows.Forms.TextBox
    Friend WithEvents btnSecChkSum As System.Windows.Forms.Button
    Friend WithEvents chkPreTransM As System.Windows.Forms.CheckBox

    Dim blnBinaryContex As Boolean
    ''' <summary>
    ''' Holds Color.Empty until assigned.
    ''' </summary>
    Dim NormalBackColor As Color


    Dim iUniversal As Integer

    ''' <summary>
    ''' Declared without bounds, each of these arrays is Nothing until assigned, so reading its
    ''' Length or an element before then throws NullReferenceException.
    ''' </summary>
    Dim bData1() As Byte
    Dim bData2() As Byte
    Dim bData3() As Byte
    Dim bData4() As Byte
    Dim bData5() As Byte
    Dim bData6() As Byte
    Dim bData7() As Byte
    Dim bData8() As Byte
    Dim bData9() As Byte
    Dim bData10() As Byte
    Dim bData11() As Byte
    Dim bData12() As Byte
    Dim bData13() As Byte
    Dim bData14() As Byte
    Dim bData15() As Byte
    Dim bData16() As Byte
    Dim bData17() As Byte
    Dim bData18() As Byte
    Dim bData19() As Byte
    Dim bData20() As Byte
    Dim bData21() As Byte
    Dim bData22() As Byte
    Dim bData23() As Byte

    Dim blnMultiSecAutoLoad As Boolean
    ''' <summary>
    ''' Stays Nothing until a Thread is created, and code running on it must go through Invoke to
    ''' change any control, since Windows Forms controls belong to the thread that created them.
    ''' </summary>
    Dim AppendThread As Thread
    ''' <summary>
    ''' One slot per section box, zeroed when Ctrl+V switches that box to pasting.
    ''' </summary>
    Dim CZero(68) As Integer

End Class
