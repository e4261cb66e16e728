' Routes keyboard events of the Sec11 and Sec12 head, context and end text boxes to shared
' hex-editing helpers, choosing per-box state by mode. When blnBinaryContex is set, the plain
' state arrays (H, C and E suffixes) are used; otherwise, when rbSend_U is checked, the _U arrays
' are used; only the context boxes also handle rbSend_A. Sec11 uses slot 10 and Sec12 uses slot 11
' of each state array. The first index of the two-dimensional space flags picks head 0, context 1
' or end 2. KeyDown filters and records, KeyPress checks the typed character, and KeyUp repairs
' the display; for paste, a flag set in KeyDown is consumed by the matching KeyUp.
Option Explicit On
Option Strict Off

Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    '-------------------------------部分一>>>>为四种发送数据形式开放的全局变量设置，之前散布在各个子函数中，现在同一管理
    '对于每一个“字节窗”，自动向右插入一个空格
    '对于每一个“字节窗”，自动向左插入一个空格
    '
    '-------------------------------部分二>>>>为四种发送数据形式设置的全局变量，与当前控件TextBox的文本指针设置相关，分四组。前面的Hex、Char、ASCII是一组
    'Hex
    'Unicode
    '
    '-------------------------------部分三>>>>为四种发送数据形式设置的全局变量，与当前控件TextBox的文本指针设置相关，分四组。前面的Hex、Char、ASCII是一组
    'Hex
    'Unicode
    '
    '-------------------------------部分四>>>>使用DELETE指令（删除片段后面的内容，向前对齐）时，删除后
    'Hex
    'Unicode
    '
    '-------------------------------部分五>>>>录入方式是否是INSERT插入录入。（第一套）
    'Hex
    'Unicode
    '
    '-------------------------------部分五>>>>用CTRL+V或SHIFT+INSERT粘贴产生的区段（第二套）
    '
    '-------------------------------部分六>>>>录入到第一数据区后插入一个空格（UCS,HEX编码方式）
    'Unicode
    '
    '-------------------------------部分七>>>>处理汉字优化标识
    '
    '-------------------------------部分八>>>>汉字编码字节
    '
    '--------------------------------------------------------
    '第一部分：处理第一套键盘事件
    '--------------------------------------------------------
    '-------------------------------Sec11Head（KeyDown事件）
    Private Sub Sec11Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec11Head.KeyDown

        ' Binary mode is tested before the Unicode radio button, so when both hold, the plain H
        ' arrays at slot 10 are updated and the Unicode branch below is never reached.
        If blnBinaryContex Then
            '01-Ctrl+V参数设置
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' Ctrl+V in a head field empties the clipboard and returns before the shared key
                ' handler, so this key never updates TextNowPositionH or the character count; the
                ' context field handles paste through a flag instead.
                My.Computer.Clipboard.Clear() '清空剪贴板，再点CTRL V 后继续重复扫描剪贴板
                Exit Sub
            End If
            '02-进行回车处理
            If e.KeyCode = Keys.Return Then
                ' Suppressing the key press keeps Return out of KeyPress and out of the text box,
                ' so no line break enters the one-line hex layout tracked by the position and
                ' count arrays.
                e.SuppressKeyPress = True '当敲入ENTER时，不执行任何动作
                Exit Sub
            End If
            '03-执行键入处理
            OneLineHexDataChar_KeyDown(TextNowPositionH(10), HexDataCharCountH(10), deleteCountH(10), blnInsertModeH(10), Sec11Head, e.KeyCode, e.KeyValue)
            ' The caret position, character count, delete count and insert flag of slot 10 go to
            ' OneLineHexDataChar_KeyDown. KeyPress and KeyUp for Sec11Head pass the same slot's
            ' position and count, so all three handlers must keep indexing the same slot.
            Exit Sub
        End If

        'Unicode编码
        If rbSend_U.Checked Then
            '01-Ctrl+V参数设置
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' These are the same three steps as the binary branch, but every value goes to the
                ' _U arrays, so binary and Unicode editing of this field keep separate caret and
                ' count state.
                My.Computer.Clipboard.Clear() '清空剪贴板，再点CTRL V 后继续重复扫描剪贴板
                Exit Sub
            End If
            '02-进行回车处理
            If e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True '当敲入ENTER时，不执行任何动作
                Exit Sub
            End If
            '03-执行键入处理
            OneLineHexDataChar_KeyDown(TextNowPositionH_U(10), HexDataCharCountH_U(10), deleteCountH_U(10), blnInsertModeH_U(10), Sec11Head, e.KeyCode, e.KeyValue)
            Exit Sub
        End If
    End Sub
    '-------------------------------Sec11Head（KeyPress事件，为进行有效性检查）
    Private Sub Sec11Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec11Head.KeyPress
        ' KeyPress passes the append-space flag rather than the insert flag; with neither mode
        ' active, the character reaches the text box without this filter.
        If blnBinaryContex Then HexDataChar_KeyPress(Sec11Head, e, TextNowPositionH(10), HexDataCharCountH(10), blnHasNeedAppendSpaceH(10)) : Exit Sub
        '
        'Unicode编码
        If rbSend_U.Checked Then HexDataChar_KeyPress(Sec11Head, e, TextNowPositionH_U(10), HexDataCharCountH_U(10), blnHasNeedAppendSpaceH_U(10)) : Exit Sub
    End Sub
    '-------------------------------Sec11Head（KeyUp事件，处理显示效果）
    Private Sub Sec11Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec11Head.KeyUp
        ' Row 0 of blnNeedInsertSpaceBehind and blnNeedInsertSpaceBefore belongs to head fields
        ' and column 10 to Sec11; blnInsertNum has no index and is shared by every field.
        If blnBinaryContex Then HexDataChar_KeyUp(Sec11Head, e.KeyCode, e.KeyValue, TextNowPositionH(10), HexDataCharCountH(10), blnInsertModeH(10), blnNeedInsertSpaceBehind(0, 10), blnNeedInsertSpaceBefore(0, 10), blnInsertNum) : Exit Sub
        'Unicode编码
        If rbSend_U.Checked Then HexDataChar_KeyUp(Sec11Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(10), HexDataCharCountH_U(10), blnInsertModeH_U(10), blnNeedInsertSpaceBehind_U(0, 10), blnNeedInsertSpaceBefore_U(0, 10), blnInsertNum) : Exit Sub
    End Sub
    '-------------------------------Sec11Context（KeyDown事件）
    Private Sub Sec11Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec11Context.KeyDown
        '01-数据域回车检查
        If e.KeyCode = Keys.Return Then DataEnter(Sec11Context, 11)
        '
        If blnBinaryContex Then
            '02-Ctrl+V参数设置
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' Unlike head and end, the context field lets the paste run and only marks slot 10
                ' of blnCUBCtrlV; Sec11Context_KeyUp then sees the mark and reformats the box.
                blnCUBCtrlV(10) = True
                Exit Sub
            End If
            '03-进行回车处理
            If e.KeyCode = Keys.Return Then
                ' DataEnter has already run for Return above this branch, whatever the mode, so
                ' this line only stops the character itself; in ASCII mode Return is not
                ' suppressed.
                e.SuppressKeyPress = True '当敲入ENTER时，不执行任何动作
                Exit Sub
            End If
            '04-执行键入处理
            OneLineHexDataChar_KeyDown(TextNowPositionC(10), HexDataCharCountC(10), deleteCountC(10), blnInsertModeC(10), Sec11Context, e.KeyCode, e.KeyValue)
            Exit Sub
        End If


        'Unicode
        If rbSend_U.Checked Then
            '02-Ctrl+V参数设置
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' blnCUBCtrlV(10) is shared by the binary and Unicode branches, so the KeyUp
                ' branch that consumes it is whichever mode is active when the key is released.
                blnCUBCtrlV(10) = True
                Exit Sub
            End If
            '03-进行回车处理
            If e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True '当敲入ENTER时，不执行任何动作
                Exit Sub
            End If
            '04-执行键入处理
            OneLineHexDataChar_KeyDown(TextNowPositionC_U(10), HexDataCharCountC_U(10), deleteCountC_U(10), blnInsertModeC_U(10), Sec11Context, e.KeyCode, e.KeyValue)
            Exit Sub
        End If

        'ASCII编码
        If rbSend_A.Checked Then
            ' Any Control key press sets blnCACtrlV(10), not only Ctrl+V, so the next ASCII-mode
            ' KeyUp of this box rebuilds the bytes and reruns encoding detection.
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(10) = True
                Exit Sub
            End If
            ' Each Insert press flips the ASCII insert flag of slot 10 and returns, so Insert gets
            ' no other handling here.
            If e.KeyCode = Keys.Insert Then
                '按下INSERT后，切换插入功能
                blnInsertModeC_A(10) = Not blnInsertModeC_A(10)
                Exit Sub
            End If
        End If

    End Sub
    '-------------------------------Sec11Context（KeyPress事件，为进行有效性检查）
    Private Sub Sec11Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec11Context.KeyPress

        ' The binary and Unicode paths use the same filter as head and end, but with the C arrays.
        ' The ASCII path instead hands the raw character and caret to MakeOneAMem, together with
        ' bData11 and the memory flag of slot 10.
        If blnBinaryContex Then HexDataChar_KeyPress(Sec11Context, e, TextNowPositionC(10), HexDataCharCountC(10), blnHasNeedAppendSpaceC(10)) : Exit Sub
        '
        'Unicode编码
        If rbSend_U.Checked Then HexDataChar_KeyPress(Sec11Context, e, TextNowPositionC_U(10), HexDataCharCountC_U(10), blnHasNeedAppendSpaceC_U(10)) : Exit Sub
        '
        'ASCII编码，显示汉字：当有汉字录入进Sec11Context文本框时，回造MEM存储数组
        If rbSend_A.Checked Then MakeOneAMem(Sec11Context, e.KeyChar, Sec11Context.SelectionStart, blnInsertModeC(10), bData11, blnASCIIMemEstablish(10)) : Exit Sub
    End Sub
    '-------------------------------Sec11Context（KeyUP事件，为进行有效性检查）
    Private Sub Sec11Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec11Context.KeyUp
        ' A pending paste wins. While the flag is set, only HexData_CharPasteUp runs and the
        ' normal KeyUp and scroll steps are skipped. Otherwise the middle-button scroll runs only
        ' when nKeyDown.iKeyDown is at least 2 and bKeyInMiddle is set; a count of 1, for example,
        ' skips it.
        If blnBinaryContex Then
            '
            If blnCUBCtrlV(10) Then
                '粘贴处理一、数据量检查（检查窗个数、窗中数据量，调整指针）、
                '二、原窗的内容向右溢出、
                '三、粘贴第一窗超出数据量部分。
                HexData_CharPasteUp(TextNowPositionC(10), HexDataCharCountC(10), blnInsertModeC(10), Sec11Context)
                ' Clearing the flag makes the next key release take the normal path; left set,
                ' every later KeyUp would run the paste reformatting again.
                blnCUBCtrlV(10) = False
                Exit Sub
            End If
            '
            '键盘一般按键（或其它情形）处理
            HexDataChar_KeyUp(Sec11Context, e.KeyCode, e.KeyValue, TextNowPositionC(10), HexDataCharCountC(10), blnInsertModeC(10), blnNeedInsertSpaceBehind(1, 10), blnNeedInsertSpaceBefore(1, 10), blnInsertNum)
            '鼠标中间键控制的SCROLL功能，按下该键且未松开时，向右移动
            If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec11Context)
            Exit Sub
        End If
        '
        'Unicode编码
        If rbSend_U.Checked Then
            ' This is the one-line form of the binary paste step using the _U state, with the flag
            ' cleared in the same line before leaving.
            If blnCUBCtrlV(10) Then HexData_CharPasteUp(TextNowPositionC_U(10), HexDataCharCountC_U(10), blnInsertModeC_U(10), Sec11Context) : blnCUBCtrlV(10) = False : Exit Sub
            '
            HexDataChar_KeyUp(Sec11Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(10), HexDataCharCountC_U(10), blnInsertModeC_U(10), blnNeedInsertSpaceBehind_U(1, 10), blnNeedInsertSpaceBefore_U(1, 10), blnInsertNum)
            '鼠标中间键控制的SCROLL功能，按下该键且未松开时，向右移动
            If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec11Context)
            Exit Sub
        End If

        ' ASCII mode reacts here only to the flag set by the Control key; typed characters were
        ' already recorded into bData11 by MakeOneAMem during KeyPress.
        If rbSend_A.Checked Then '这里只对粘贴进行处理，粘贴后重建MEM，再认定编码。
            If blnCACtrlV(10) Then
                ' The flag is cleared first, so the next KeyUp does not rebuild again, even though
                ' each detection branch below exits early.
                blnCACtrlV(10) = False
                ' MakeACtrlVMem receives the box, its caret, the insert flag, bData11 and the slot
                ' 10 memory flag. Whichever check passes below then overwrites bData11 with a
                ' conversion of the whole Text.
                MakeACtrlVMem(Sec11Context, Sec11Context.SelectionStart, blnInsertModeC(10), bData11, blnASCIIMemEstablish(10))
                ' The tests run in a fixed order, and the first to accept its conversion wins:
                ' Traditional, then Simplified, then ASCII. Each conversion is computed twice,
                ' once for the test and once for the assignment.
                If isTraditional(CStr2TBinA(Sec11Context.Text)) Then
                    bData11 = CStr2TBinA(Sec11Context.Text) : rbSend_T.Checked = True : Exit Sub
                End If
                If isSimplified(CStr2SBinA(Sec11Context.Text)) Then
                    bData11 = CStr2SBinA(Sec11Context.Text) : rbSend_S.Checked = True : Exit Sub
                End If
                ' An ASCII result leaves the radio buttons alone. If no test passes, CStr2UBinA is
                ' used and rbSend_U is checked, so later events of this field take the Unicode
                ' branches unless blnBinaryContex is set.
                If isASCII(CStr2ABinA(Sec11Context.Text)) Then
                    bData11 = CStr2ABinA(Sec11Context.Text) : Exit Sub
                End If
                '
                bData11 = CStr2UBinA(Sec11Context.Text) : rbSend_U.Checked = True : Exit Sub
            End If
        End If

    End Sub
    '-------------------------------Sec11End（KeyDown事件）
    Private Sub Sec11End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec11End.KeyDown
        '
        If blnBinaryContex Then
            '01-Ctrl+V参数设置
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' Sec11End follows the head pattern. Ctrl+V clears the clipboard and stops, Return
                ' is swallowed, and every other key goes to the shared handler with the E arrays
                ' at slot 10.
                My.Computer.Clipboard.Clear() '清空剪贴板，再点CTRL V 后继续重复扫描剪贴板
                Exit Sub
            End If
            '02-进行回车处理
            If e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True '当敲入ENTER时，不执行任何动作
                Exit Sub
            End If
            '03-执行键入处理
            OneLineHexDataChar_KeyDown(TextNowPositionE(10), HexDataCharCountE(10), deleteCountE(10), blnInsertModeE(10), Sec11End, e.KeyCode, e.KeyValue)
            Exit Sub
        End If


        '
        'Unicode编码
        If rbSend_U.Checked Then
            '01-Ctrl+V参数设置
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear() '清空剪贴板，再点CTRL V 后继续重复扫描剪贴板
                Exit Sub
            End If
            '02-进行回车处理
            If e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True '当敲入ENTER时，不执行任何动作
                Exit Sub
            End If
            '03-执行键入处理
            OneLineHexDataChar_KeyDown(TextNowPositionE_U(10), HexDataCharCountE_U(10), deleteCountE_U(10), blnInsertModeE_U(10), Sec11End, e.KeyCode, e.KeyValue)
            Exit Sub
        End If
    End Sub
    '-------------------------------Sec11End（KeyPress事件，为进行有效性检查）
    Private Sub Sec11End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec11End.KeyPress

        ' End-field KeyPress mirrors the head one with the E arrays and has no ASCII branch, so
        ' with neither binary nor Unicode mode active, characters reach the box unfiltered.
        If blnBinaryContex Then HexDataChar_KeyPress(Sec11End, e, TextNowPositionE(10), HexDataCharCountE(10), blnHasNeedAppendSpaceE(10)) : Exit Sub
        '
        'Unicode编码
        If rbSend_U.Checked Then HexDataChar_KeyPress(Sec11End, e, TextNowPositionE_U(10), HexDataCharCountE_U(10), blnHasNeedAppendSpaceE_U(10)) : Exit Sub
    End Sub
    '-------------------------------Sec11End（KeyUp事件，处理显示效果）
    Private Sub Sec11End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec11End.KeyUp
        ' Row 2 of the two space-flag arrays is the end-field row; Sec11Head uses row 0 and
        ' Sec11Context row 1 of the same column 10.
        If blnBinaryContex Then HexDataChar_KeyUp(Sec11End, e.KeyCode, e.KeyValue, TextNowPositionE(10), HexDataCharCountE(10), blnInsertModeE(10), blnNeedInsertSpaceBehind(2, 10), blnNeedInsertSpaceBefore(2, 10), blnInsertNum) : Exit Sub
        'Unicode编码
        If rbSend_U.Checked Then HexDataChar_KeyUp(Sec11End, e.KeyCode, e.KeyValue, TextNowPositionE_U(10), HexDataCharCountE_U(10), blnInsertModeE_U(10), blnNeedInsertSpaceBehind_U(2, 10), blnNeedInsertSpaceBefore_U(2, 10), blnInsertNum) : Exit Sub

    End Sub
    '-------------------------------Sec12Head（KeyDown事件）
    Private Sub Sec12Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec12Head.KeyDown
        ' Sec12 repeats the Sec11 handlers with every state index moved from 10 to 11; an index
        ' left at 10 would make the two sections share caret and count state.
        If blnBinaryContex Then
            '01-Ctrl+V参数设置
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear() '清空剪贴板，再点CTRL V 后继续重复扫描剪贴板
                Exit Sub
            End If
            '02-进行回车处理
            If e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True '当敲入ENTER时，不执行任何动作
                Exit Sub
            End If
            '03-执行键入处理
            OneLineHexDataChar_KeyDown(TextNowPositionH(11), HexDataCharCountH(11), deleteCountH(11), blnInsertModeH(11), Sec12Head, e.KeyCode, e.KeyValue)
            Exit Sub
        End If

        'Unicode编码
        If rbSend_U.Checked Then
            '01-Ctrl+V参数设置
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                My.Computer.Clipboard.Clear() '清空剪贴板，再点CTRL V 后继续重复扫描剪贴板
                Exit Sub
            End If
            '02-进行回车处理
            If e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True '当敲入ENTER时，不执行任何动作
                Exit Sub
            End If
            '03-执行键入处理
            OneLineHexDataChar_KeyDown(TextNowPositionH_U(11), HexDataCharCountH_U(11), deleteCountH_U(11), blnInsertModeH_U(11), Sec12Head, e.KeyCode, e.KeyValue)
            Exit Sub
        End If
    End Sub
    '-------------------------------Sec12Head（KeyPress事件，为进行有效性检查）
    Private Sub Sec12Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec12Head.KeyPress

        If blnBinaryContex Then HexDataChar_KeyPress(Sec12Head, e, TextNowPositionH(11), HexDataCharCountH(11), blnHasNeedAppendSpaceH(11)) : Exit Sub
        '
        'Unicode编码
        If rbSend_U.Checked Then HexDataChar_KeyPress(Sec12Head, e, TextNowPositionH_U(11), HexDataCharCountH_U(11), blnHasNeedAppendSpaceH_U(11)) : Exit Sub
    End Sub
    '-------------------------------Sec12Head（KeyUp事件，处理显示效果）
    Private Sub Sec12Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec12Head.KeyUp
        ' Row 0, column 11 holds the head-field space flags of Sec12, separate from the column 10
        ' flags used by Sec11Head.
        If blnBinaryContex Then HexDataChar_KeyUp(Sec12Head, e.KeyCode, e.KeyValue, TextNowPositionH(11), HexDataCharCountH(11), blnInsertModeH(11), blnNeedInsertSpaceBehind(0, 11), blnNeedInsertSpaceBefore(0, 11), blnInsertNum) : Exit Sub
        'Unicode编码
        If rbSend_U.Checked Then HexDataChar_KeyUp(Sec12Head, e.KeyCode, e.KeyValue, TextNowPositionH_U(11), HexDataCharCountH_U(11), blnInsertModeH_U(11), blnNeedInsertSpaceBehind_U(0, 11), blnNeedInsertSpaceBefore_U(0, 11), blnInsertNum) : Exit Sub
    End Sub
    '-------------------------------Sec12Context（KeyDown事件）
    Private Sub Sec12Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec12Context.KeyDown
        '01-数据域回车检查
        If e.KeyCode = Keys.Return Then DataEnter(Sec12Context, 12)
        '
        If blnBinaryContex Then
            '02-Ctrl+V参数设置
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                ' DataEnter above receives 12, a section number, while the state arrays use slot
                ' 11 for this section, so the two numberings differ by one.
                blnCUBCtrlV(11) = True
                Exit Sub
            End If
            '03-进行回车处理
            If e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True '当敲入ENTER时，不执行任何动作
                Exit Sub
            End If
            '04-执行键入处理
            OneLineHexDataChar_KeyDown(TextNowPositionC(11), HexDataCharCountC(11), deleteCountC(11), blnInsertModeC(11), Sec12Context, e.KeyCode, e.KeyValue)
            Exit Sub
        End If

        'Unicode
        If rbSend_U.Checked Then
            '02-Ctrl+V参数设置
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then
                blnCUBCtrlV(11) = True
                Exit Sub
            End If
            '03-进行回车处理
            If e.KeyCode = Keys.Return Then
                e.SuppressKeyPress = True '当敲入ENTER时，不执行任何动作
                Exit Sub
            End If
            '04-执行键入处理
            OneLineHexDataChar_KeyDown(TextNowPositionC_U(11), HexDataCharCountC_U(11), deleteCountC_U(11), blnInsertModeC_U(11), Sec12Context, e.KeyCode, e.KeyValue)
            Exit Sub
        End If

        ' ASCII handling exists only for the context fields: Control sets blnCACtrlV(11) and
        ' Insert flips blnInsertModeC_A(11), each returning at once.
        If rbSend_A.Checked Then
            If e.KeyCode = Keys.ControlKey Then
                blnCACtrlV(11) = True
                Exit Sub
            End If
            If e.KeyCode = Keys.Insert Then
                '按下INSERT后，切换插入功能
                blnInsertModeC_A(11) = Not blnInsertModeC_A(11)
                Exit Sub
            End If
        End If

    End Sub
    '-------------------------------Sec12Context（KeyPress事件，为进行有效性检查）
    Private Sub Sec12Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec12Context.KeyPress
        ' MakeOneAMem gets bData12 and blnASCIIMemEstablish(11), so characters typed in
        ' Sec12Context build a byte array separate from Sec11Context's bData11.
        If blnBinaryContex Then HexDataChar_KeyPress(Sec12Context, e, TextNowPositionC(11), HexDataCharCountC(11), blnHasNeedAppendSpaceC(11)) : Exit Sub
        '
        'Unicode编码
        If rbSend_U.Checked Then HexDataChar_KeyPress(Sec12Context, e, TextNowPositionC_U(11), HexDataCharCountC_U(11), blnHasNeedAppendSpaceC_U(11)) : Exit Sub
        '
        'ASCII编码，显示汉字：当有汉字录入进Sec12Context文本框时，回造MEM存储数组
        If rbSend_A.Checked Then MakeOneAMem(Sec12Context, e.KeyChar, Sec12Context.SelectionStart, blnInsertModeC(11), bData12, blnASCIIMemEstablish(11)) : Exit Sub
    End Sub
    '-------------------------------Sec12Context（KeyUP事件，为进行有效性检查）
    Private Sub Sec12Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec12Context.KeyUp
        ' The order matches Sec11Context_KeyUp: a pending paste for slot 11 is handled alone;
        ' otherwise the normal KeyUp runs, followed by the middle-button scroll check.
        If blnBinaryContex Then
            '
            If blnCUBCtrlV(11) Then
                '粘贴处理一、数据量检查（检查窗个数、窗中数据量，调整指针）、
                '二、原窗的内容向右溢出、
                '三、粘贴第一窗超出数据量部分。
                HexData_CharPasteUp(TextNowPositionC(11), HexDataCharCountC(11), blnInsertModeC(11), Sec12Context)
                blnCUBCtrlV(11) = False
                Exit Sub
            End If
            '
            '键盘一般按键（或其它情形）处理
            HexDataChar_KeyUp(Sec12Context, e.KeyCode, e.KeyValue, TextNowPositionC(11), HexDataCharCountC(11), blnInsertModeC(11), blnNeedInsertSpaceBehind(1, 11), blnNeedInsertSpaceBefore(1, 11), blnInsertNum)
            '鼠标中间键控制的SCROLL功能，按下该键且未松开时，向右移动
            If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec12Context)
            Exit Sub
        End If
        '
        'Unicode编码
        If rbSend_U.Checked Then
            If blnCUBCtrlV(11) Then HexData_CharPasteUp(TextNowPositionC_U(11), HexDataCharCountC_U(11), blnInsertModeC_U(11), Sec12Context) : blnCUBCtrlV(11) = False : Exit Sub
            '
            HexDataChar_KeyUp(Sec12Context, e.KeyCode, e.KeyValue, TextNowPositionC_U(11), HexDataCharCountC_U(11), blnInsertModeC_U(11), blnNeedInsertSpaceBehind_U(1, 11), blnNeedInsertSpaceBefore_U(1, 11), blnInsertNum)
            '鼠标中间键控制的SCROLL功能，按下该键且未松开时，向右移动
            If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then HexData_CharScanToRight(Sec12Context)
            Exit Sub
        End If
        '
        If rbSend_A.Checked Then '这里只对粘贴进行处理，粘贴后重建MEM，再认定编码。
            ' Detection here writes bData12, but a Traditional, Simplified or Unicode result
            ' checks one of the form-wide mode radio buttons, so a paste in Sec12Context also
            ' changes the mode used by the Sec11 handlers.
            If blnCACtrlV(11) Then
                blnCACtrlV(11) = False
                MakeACtrlVMem(Sec12Context, Sec12Context.SelectionStart, blnInsertModeC(11), bData12, blnASCIIMemEstablish(11))
                ' Example: if isTraditional rejects its conversion but isSimplified accepts
                ' CStr2SBinA's result, bData12 takes the simplified bytes and rbSend_S is checked;
                ' isASCII and the Unicode fallback are never reached.
                If isTraditional(CStr2TBinA(Sec12Context.Text)) Then
                    bData12 = CStr2TBinA(Sec12Context.Text) : rbSend_T.Checked = True : Exit Sub
                End If
                If isSimplified(CStr2SBinA(Sec12Context.Text)) Then
                    bData12 = CStr2SBinA(Sec12Context.Text) : rbSend_S.Checked = True : Exit Sub
                End If
                If isASCII(CStr2ABinA(Sec12Context.Text)) Then
                    bData12 = CStr2ABinA(Sec12Context.Text) : Exit Sub
                End If
                '
                bData12 = CStr2UBinA(Sec12Context.Text) : rbSend_U.Checked = True : Exit Sub
            End If
        End If
    End Sub

End Class
