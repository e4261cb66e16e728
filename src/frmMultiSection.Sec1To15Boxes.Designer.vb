Partial Class frmMultiSection
    Inherits System.Windows.Forms.Form

    Friend WithEvents Sec4Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec3End As System.Windows.Forms.TextBox
    Friend WithEvents Sec3Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec3Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec2End As System.Windows.Forms.TextBox
    Friend WithEvents Sec2Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec2Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec1End As System.Windows.Forms.TextBox
    Friend WithEvents Sec1Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec1Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec10Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec11End As System.Windows.Forms.TextBox
    Friend WithEvents Sec11Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec11Head As System.Windows.Forms.TextBox
    Friend WithEvents Sec10End As System.Windows.Forms.TextBox
    Friend WithEvents Sec10Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec12End As System.Windows.Forms.TextBox
    Friend WithEvents Sec12Context As System.Windows.Forms.TextBox
    Friend WithEvents Sec12Head As System.Windows.Forms.TextBox
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents lblContext As System.Windows.Forms.Label
    Friend WithEvents lblHead As System.Windows.Forms.Label
    Friend WithEvents Sec15End As System.Windows.Forms.TextBox
End Class
