Partial Class frmMultiSection
    Inherits System.Windows.Forms.Form

    Friend WithEvents Sec17End As System.Windows.Forms.TextBox
    Friend WithEvents Sec18Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec18Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec18End As System.Windows.Forms.TextBox
    Friend WithEvents Sec19Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec19Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec19End As System.Windows.Forms.TextBox
    Friend WithEvents Sec20Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec20Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec20End As System.Windows.Forms.TextBox
    Friend WithEvents Sec21Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec21Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec21End As System.Windows.Forms.TextBox
    Friend WithEvents Sec22Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec22Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec22End As System.Windows.Forms.TextBox
    Friend WithEvents rbSec20 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSec19 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSec18 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSec17 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSec16 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSec22 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSec21 As System.Windows.Forms.RadioButton
    Friend WithEvents Sec23Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec23Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec23End As System.Windows.Forms.TextBox
End Class
