Partial Class frmMultiSection
    Inherits System.Windows.Forms.Form

    Friend WithEvents Sec15Context As TextBox
    Friend WithEvents Sec15Head As TextBox
    Friend WithEvents Sec14End As TextBox
    Friend WithEvents Sec14Context As TextBox
    Friend WithEvents Sec14Head As TextBox
    Friend WithEvents Sec13End As TextBox
    Friend WithEvents Sec13Context As TextBox
    Friend WithEvents Sec13Head As TextBox
    Friend WithEvents rbSend_T As RadioButton
    Friend WithEvents rbSend_U As RadioButton
    Friend WithEvents rbSend_S As RadioButton
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chkMultiSecAutoLoad As CheckBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents rbSec15 As RadioButton
    Friend WithEvents rbSec14 As RadioButton
    Friend WithEvents rbSec13 As RadioButton
    Friend WithEvents rbSec12 As RadioButton
    Friend WithEvents rbSec10 As RadioButton
    Friend WithEvents rbSec9 As RadioButton
    Friend WithEvents rbSec8 As RadioButton
    Friend WithEvents rbSec7 As RadioButton
    Friend WithEvents rbSec11 As RadioButton
    Friend WithEvents rbSec6 As RadioButton
    Friend WithEvents rbSec5 As RadioButton
    Friend WithEvents rbSec4 As RadioButton
    Friend WithEvents rbSec3 As RadioButton
    Friend WithEvents rbSec2 As RadioButton
    Friend WithEvents rbSec1 As RadioButton
    Friend WithEvents btnImport As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents rbSend_A As RadioButton
    Friend WithEvents Sec16Head As TextBox
    Friend WithEvents Sec16Context As TextBox
    Friend WithEvents Sec16End As TextBox
    Friend WithEvents Sec17Head As TextBox
    Friend WithEvents Sec17Context As TextBox
End Class
