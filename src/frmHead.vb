' Dialog for editing a header string, copying it and two flags between the shared Heads fields,
' the form's controls and My.Settings. Each keystroke in txtAddHead goes through the
' HexDataChar_KeyDown, KeyPress and KeyUp helpers in turn. They receive the form-level fields
' below, so caret and grouping state carries over from one key event to the next. That state has
' to be rebuilt whenever the text is replaced, which is why Load and Clear reset it.
Imports System.Windows.Forms
Imports RS_232_Communication.privateModule

Public Class frmHead
    Dim TextNowPosition1 As Integer
    Dim HexDataCharCount1 As Integer
    Dim deleteCount1 As Integer
    Dim blnHasNeedDeleteThree1 As Boolean
    Dim blnInsertMode1 As Boolean
    'Mark2：按下按键时添加方向
    'Mark3：按下CTRL+V时是否需要插入
    'Mark8：粘贴检查空格
    'Mark10：拓短有空格插入相关的变量名称
    Dim blnInsertNeedAppendSpace1 As Boolean
    Dim blnHasNeedAppendSpace1 As Boolean
    ''' <summary>
    ''' These two flags and blnInsertNum go only to the KeyUp helper, and neither Load nor Clear
    ''' resets them.
    ''' </summary>
    Dim blnNeedInsertSpaceBehind1 As Boolean = True                      'Mark9_1：标记是否选中最后一个单字符前有空格
    Dim blnNeedInsertSpaceBefore1 As Boolean = True
    Dim blnInsertNum As Byte = 0
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel wipes the header and disables it in Heads rather than restoring earlier values.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Heads.strHead = ""
        Heads.blnAddHead = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' The caret position starts at the end of the loaded text, and the group count is that length
    ''' mod 3; a 5-character header gives position 5 and count 2.
    ''' </summary>
    Private Sub frmHead_Load(sender As Object, e As EventArgs) Handles Me.Load
        chkAddHead.Checked = Heads.blnAddHead
        txtAddHead.Text = Heads.strHead
        chkAutoLoad_H.Checked = Heads.blnAutoLoad_H

        'Mark5：加载是传递文本字符长度给TextNowPosition
        TextNowPosition1 = Heads.strHead.Length
        'Mark5_1：计算TextNowPosition相对于3的模作为HexDataChar的位数计算起点
        HexDataCharCount1 = (TextNowPosition1 Mod 3)
        'Mark13：初始化delete
        deleteCount1 = 0

        blnInsertMode1 = True           'Mark16_1
        'Mark13：将blnHasNeedDeleteThree初始化
        blnHasNeedDeleteThree1 = False

        'Mark8_3：初始化blnInsertNeedAppendSpace
        blnInsertNeedAppendSpace1 = False
    End Sub

    Private Sub txtAddHead_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAddHead.KeyDown
        ' The same fields are passed to all three key helpers, so their order of updates across
        ' KeyDown, KeyPress and KeyUp is shared state.
        HexDataChar_KeyDown(TextNowPosition1, HexDataCharCount1, deleteCount1, blnInsertMode1, txtAddHead, e.KeyCode, e.KeyValue, 48)
    End Sub

    Private Sub txtAddHead_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAddHead.KeyPress
        HexDataChar_KeyPress(txtAddHead, e, TextNowPosition1, HexDataCharCount1, blnHasNeedAppendSpace1)
    End Sub

    Private Sub txtAddHead_KeyUp(sender As Object, e As KeyEventArgs) Handles txtAddHead.KeyUp
        HexDataChar_KeyUp(txtAddHead, e.KeyCode, e.KeyValue, TextNowPosition1, HexDataCharCount1, blnInsertMode1, blnNeedInsertSpaceBehind1, blnNeedInsertSpaceBefore1, blnInsertNum)
    End Sub
    ''' <summary>
    ''' Heads is updated at once, but the values reach My.Settings only here; the auto-load flag is
    ''' stored under the key AutoLoad_HE.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Heads.blnAutoLoad_H = chkAutoLoad_H.Checked
        Heads.blnAddHead = chkAddHead.Checked
        Heads.strHead = txtAddHead.Text

        My.Settings.AutoLoad_HE = Heads.blnAutoLoad_H
        My.Settings.blnAddHead = Heads.blnAddHead
        My.Settings.strHead = Heads.strHead
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' The check boxes write straight into Heads, so a change applies even if Save is never
    ''' pressed.
    ''' </summary>
    Private Sub chkAutoLoad_H_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoLoad_H.CheckedChanged
        Heads.blnAutoLoad_H = chkAutoLoad_H.Checked
    End Sub

    ''' <summary>
    ''' An emptied box means position and count are zero. Unchecking chkAutoLoad_H also clears
    ''' Heads.blnAutoLoad_H through its handler.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        Heads.strHead = ""
        Heads.blnAddHead = False
        chkAddHead.Checked = False
        txtAddHead.Text = ""
        chkAutoLoad_H.Checked = False
        TextNowPosition1 = 0
        'Mark5_1：计算TextNowPosition相对于3的模作为HexDataChar的位数计算起点
        HexDataCharCount1 = 0
        'Mark13：初始化delete
        deleteCount1 = 0
        blnInsertMode1 = True
        'Mark13：将blnHasNeedDeleteThree初始化
        blnHasNeedDeleteThree1 = False
        'Mark8_3：初始化blnInsertNeedAppendSpace
        blnInsertNeedAppendSpace1 = False
    End Sub

    Private Sub chkAddHead_CheckedChanged(sender As Object, e As EventArgs) Handles chkAddHead.CheckedChanged
        Heads.blnAddHead = chkAddHead.Checked
    End Sub

    ''' <summary>
    ''' Only the header text and add flag are reread from settings. Rerunning the load handler then
    ''' refreshes the controls and resets the editing state to match the new text.
    ''' </summary>
    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        Heads.blnAddHead = My.Settings.blnAddHead
        Heads.strHead = My.Settings.strHead
        frmHead_Load(sender, e)
    End Sub
End Class
