<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnRClear As System.Windows.Forms.Button
    Friend WithEvents btnSClear As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents rtxSend As System.Windows.Forms.RichTextBox
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkShowIt As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoLoadMain As System.Windows.Forms.CheckBox
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents btnFormat As System.Windows.Forms.Button
    Friend WithEvents rbSend_V As System.Windows.Forms.RadioButton
    Friend WithEvents rbSend_S As System.Windows.Forms.RadioButton
    Friend WithEvents rbSend_T As System.Windows.Forms.RadioButton
    Friend WithEvents cmbUniversal As System.Windows.Forms.ComboBox
    Friend WithEvents rbSend_U As System.Windows.Forms.RadioButton
    Friend WithEvents rbSend_B As System.Windows.Forms.RadioButton
    Friend WithEvents rbSend_A As System.Windows.Forms.RadioButton
    Friend WithEvents rbReceive_V As System.Windows.Forms.RadioButton
    Friend WithEvents cmbUniversal_R As System.Windows.Forms.ComboBox
    Friend WithEvents rbReceive_S As System.Windows.Forms.RadioButton
    Friend WithEvents rbReceive_T As System.Windows.Forms.RadioButton
    Friend WithEvents rbReceive_U As System.Windows.Forms.RadioButton
    Friend WithEvents rbReceive_B As System.Windows.Forms.RadioButton
    Friend WithEvents rbReceive_A As System.Windows.Forms.RadioButton
    Friend WithEvents txtReceive As System.Windows.Forms.TextBox
    Friend WithEvents btnHE As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents chkRemember As System.Windows.Forms.CheckBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 參數設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AAboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsColorButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslbSelectionColor As System.Windows.Forms.ToolStripLabel
    Friend WithEvents chkPreTransB As System.Windows.Forms.CheckBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnTotalCS As System.Windows.Forms.Button
    Friend WithEvents txtChkSum As System.Windows.Forms.TextBox
    Friend WithEvents btnSenderSum As System.Windows.Forms.Button
    Friend WithEvents txtSenderSum As System.Windows.Forms.TextBox
#Region "全域變數"
    Private HexDataCharCount, HexDataCharCount_U, TextNowPosition, TextNowPosition_U, deleteCount, deleteCount_U As Integer
    Private blnHasNeedAppendSpace, blnHasNeedAppendSpace_U, blnInsertMode, blnInsertMode_U, blnASCIIInsert, blnACtrlV As Boolean
    Private NormalBackColor As System.Drawing.Color
    Private rBufferDByte() As Byte 'The Length Of Buffer to Receive
    Private bWantTransfA() As Byte 'Which Data for ASCII
    Private bData(), bData_V(), bData_VR() As Byte 'Transfor Data To Byte
    Private String_T, String_S As String
    Private bData_R() As Byte
    Private String_TR, String_SR As String
    Private bData_Buffer() As Byte
    Private PriviouslyLastRBytes() As Byte
    Private PriviouslyLastRByte As Byte
    Private blnCtrl, blnBUCtrlV As Boolean
    Private OldMode, OldMode_R As Integer
    Private blnAutoLoadMain As Boolean
    Private hSS, hSL As Integer
    Private AppendThread As System.Threading.Thread
    Private previouslyLastRBytes() As Byte
#End Region
End Class
