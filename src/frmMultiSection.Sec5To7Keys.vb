' Routes keys typed into the fifth to seventh section boxes to shared hex-editing helpers, each
' box having KeyDown, KeyPress and KeyUp handlers that pass the box and its own slot of per-box
' state arrays. Section n uses slot n-1 of the H, C or E arrays, and the two-dimensional space
' flags use row 0 for heads, 1 for contexts and 2 for ends, so Sec6End reads TextNowPositionE(5)
' and blnNeedInsertSpaceBehind(2, 5). blnBinaryContex is tested first and picks the unsuffixed
' arrays, then rbSend_U picks the _U copies; only the context boxes add an rbSend_A branch that
' fills bData6 or bData7. KeyDown raises the paste flags that KeyUp later consumes.
Partial Public Class frmMultiSection
    Inherits System.Windows.Forms.Form

    '----------------变量定义部分，用于十六进制编辑的------------------
    'ASCII模式
    'Binary和Unicode模式
    '-------------用于输入占一个字节数的------------------------------
    'ASCII模式键盘或者复制粘贴后要对输入进行检测，存在这些变量中
    '-------------可能不需要输入相加的bData------------------
#Region "六段尾参数编辑"
    ''' <summary>
    ''' Filters keys before the shared cursor logic: with blnBinaryContex set, the unsuffixed slot-4
    ''' arrays are used, otherwise only a checked rbSend_U selects the _U slot-4 arrays; with
    ''' neither, the handler does nothing and the text box treats the key in its usual way.
    ''' </summary>
    Private Sub Sec5End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec5End.KeyDown
        '首先处理二进制粘贴上来的数据
        If Me.blnBinaryContex = True Then
            ' CtrlKeyDown reads the live keyboard state rather than e.Control. The clipboard is
            ' emptied and the handler ends, so OneLineHexDataChar_KeyDown never sees Ctrl+V and
            ' any paste that follows finds nothing on the clipboard; unlike the context boxes, no
            ' paste flag is left for KeyUp.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                My.Computer.Clipboard.Clear()
                Exit Sub
            End If
            ' SuppressKeyPress stops the KeyPress event for Enter, so HexDataChar_KeyPress never
            ' receives the carriage return, and the shared helper below is skipped for it.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            ' Slot 4 is section five; the same slot-4 elements are read again by KeyPress and
            ' KeyUp of this box, so the index must match across all three handlers.
            OneLineHexDataChar_KeyDown(Me.TextNowPositionE(4), Me.HexDataCharCountE(4), Me.deleteCountE(4), Me.blnInsertModeE(4), Sec5End, e.KeyCode, e.KeyValue)

        ElseIf Me.rbSend_U.Checked = True Then   '此处需要格外注意顺序问题，当不是十六进制数据的时候，Complete.RightToLeft = True才能生效来，为真，主要是对于数字开头的也要能获得右定位光标，但是对于十六进制数据，不需要有右定位，为了防止部分遗留，故在这里加以限定
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                My.Computer.Clipboard.Clear()
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            ' Same call as the binary branch but with the _U copies, so binary and rbSend_U
            ' editing keep separate cursor, count and delete state for this box.
            OneLineHexDataChar_KeyDown(Me.TextNowPositionE_U(4), Me.HexDataCharCountE_U(4), Me.deleteCountE_U(4), Me.blnInsertModeE_U(4), Sec5End, e.KeyCode, e.KeyValue)
        End If
    End Sub

    ''' <summary>
    ''' Runs only for keys that KeyDown did not suppress; the last argument is the slot's
    ''' pending-space flag, kept separately per box and per mode.
    ''' </summary>
    Private Sub Sec5End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec5End.KeyPress
        If Me.blnBinaryContex Then
            HexDataChar_KeyPress(Sec5End, e, Me.TextNowPositionE(4), Me.HexDataCharCountE(4), Me.blnHasNeedAppendSpaceE(4))
        ElseIf Me.rbSend_U.Checked = True Then
            HexDataChar_KeyPress(Sec5End, e, Me.TextNowPositionE_U(4), Me.HexDataCharCountE_U(4), Me.blnHasNeedAppendSpaceE_U(4))
        End If
    End Sub

    ''' <summary>
    ''' Finishes the edit through the helper, passing the end-row elements (row 2) of the space
    ''' flags for column 4, plus the form-wide blnInsertNum that every box shares.
    ''' </summary>
    Private Sub Sec5End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec5End.KeyUp
        If Me.blnBinaryContex Then
            '算法如下：从text 光标所在位置开始往右逐个删除，直到删除量达到要求数量
            HexDataChar_KeyUp(Sec5End, e.KeyCode, e.KeyValue, Me.TextNowPositionE(4), Me.HexDataCharCountE(4), Me.blnInsertModeE(4), Me.blnNeedInsertSpaceBehind(2, 4), Me.blnNeedInsertSpaceBefore(2, 4), Me.blnInsertNum)
        ElseIf Me.rbSend_U.Checked = True Then
            HexDataChar_KeyUp(Sec5End, e.KeyCode, e.KeyValue, Me.TextNowPositionE_U(4), Me.HexDataCharCountE_U(4), Me.blnInsertModeE_U(4), Me.blnNeedInsertSpaceBehind_U(2, 4), Me.blnNeedInsertSpaceBefore_U(2, 4), Me.blnInsertNum)

        End If
    End Sub
#End Region

#Region "六段头部参数编辑"
    ''' <summary>
    ''' Head boxes use the H arrays, section six taking slot 5; the filtering order matches the end
    ''' boxes: the clipboard is emptied on Ctrl+V, then Enter is suppressed, then the shared helper
    ''' runs.
    ''' </summary>
    Private Sub Sec6Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec6Head.KeyDown
        '首先处理二进制粘贴上来的数据
        If Me.blnBinaryContex = True Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                My.Computer.Clipboard.Clear()
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            ' Slot 5 of the H arrays; Sec7Head uses slot 6, so the slot always tracks the section
            ' number minus one.
            OneLineHexDataChar_KeyDown(Me.TextNowPositionH(5), Me.HexDataCharCountH(5), Me.deleteCountH(5), Me.blnInsertModeH(5), Sec6Head, e.KeyCode, e.KeyValue)

        ElseIf Me.rbSend_U.Checked = True Then   '此处需要格外注意顺序问题，当不是十六进制数据的时候，Complete.RightToLeft = True才能生效来，为真，主要是对于数字开头的也要能获得右定位光标，但是对于十六进制数据，不需要有右定位，为了防止部分遗留，故在这里加以限定
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                My.Computer.Clipboard.Clear()
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            OneLineHexDataChar_KeyDown(Me.TextNowPositionH_U(5), Me.HexDataCharCountH_U(5), Me.deleteCountH_U(5), Me.blnInsertModeH_U(5), Sec6Head, e.KeyCode, e.KeyValue)
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch as the other head and end boxes, with H slot 5 and its own pending-space flag
    ''' in each mode.
    ''' </summary>
    Private Sub Sec6Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec6Head.KeyPress
        If Me.blnBinaryContex Then
            HexDataChar_KeyPress(Sec6Head, e, Me.TextNowPositionH(5), Me.HexDataCharCountH(5), Me.blnHasNeedAppendSpaceH(5))
        ElseIf Me.rbSend_U.Checked = True Then
            HexDataChar_KeyPress(Sec6Head, e, Me.TextNowPositionH_U(5), Me.HexDataCharCountH_U(5), Me.blnHasNeedAppendSpaceH_U(5))
        End If
    End Sub

    ''' <summary>
    ''' Row 0 of the two-dimensional space flags is the head row, so Sec6Head reads (0, 5) while
    ''' Sec6End reads (2, 5) from the same arrays.
    ''' </summary>
    Private Sub Sec6Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec6Head.KeyUp
        If Me.blnBinaryContex Then
            '算法如下：从text 光标所在位置开始往右逐个删除，直到删除量达到要求数量
            HexDataChar_KeyUp(Sec6Head, e.KeyCode, e.KeyValue, Me.TextNowPositionH(5), Me.HexDataCharCountH(5), Me.blnInsertModeH(5), Me.blnNeedInsertSpaceBehind(0, 5), Me.blnNeedInsertSpaceBefore(0, 5), Me.blnInsertNum)
        ElseIf Me.rbSend_U.Checked = True Then
            HexDataChar_KeyUp(Sec6Head, e.KeyCode, e.KeyValue, Me.TextNowPositionH_U(5), Me.HexDataCharCountH_U(5), Me.blnInsertModeH_U(5), Me.blnNeedInsertSpaceBehind_U(0, 5), Me.blnNeedInsertSpaceBefore_U(0, 5), Me.blnInsertNum)
        End If
    End Sub
#End Region

#Region "六段参数编辑"
    ''' <summary>
    ''' Unlike the head and end boxes, DataEnter runs before any mode is chosen, so Enter reaches it
    ''' in every mode, including rbSend_A and the case where no mode is active; only the binary and
    ''' rbSend_U branches then suppress the key.
    ''' </summary>
    Private Sub Sec6Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec6Context.KeyDown  '不能换行需要在此添加
        '读取第六段数据的规则：十六进制 一个字节用空格隔开：ASCII编码时，一个一个输入，输入第二个字母时确认第一个的字节数，不够的话自动补零，输入的字符串的最后HC=HC+Math.Ceiling（len（str）/2）*2-len(str),char数和输入的不相等不要添加值；如果输入的是整数，那么以整数和字符串间的最后一个逗号分割，逗号后面是数，前面是字符串
        If e.KeyCode = Keys.Enter Then DataEnter(Sec6Context, 6)
        If Me.blnBinaryContex Then
            ' Paste is allowed here: instead of clearing the clipboard, blnCUBCtrlV(5) is raised
            ' and the key is left to the text box, so Sec6Context_KeyUp can handle the pasted text
            ' with HexData_CharPasteUp and lower the flag. The binary and rbSend_U branches share
            ' this one flag.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                Me.blnCUBCtrlV(5) = True
                Exit Sub
            End If
            ' DataEnter has already been called with section number 6; suppressing the key keeps
            ' the carriage return away from KeyPress and from the helper below.
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            ' Context boxes use the C arrays, and section six takes slot 5 of them.
            OneLineHexDataChar_KeyDown(Me.TextNowPositionC(5), Me.HexDataCharCountC(5), Me.deleteCountC(5), Me.blnInsertModeC(5), Sec6Context, e.KeyCode, e.KeyValue)

        ElseIf Me.rbSend_U.Checked = True Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                Me.blnCUBCtrlV(5) = True
                Exit Sub
            End If

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            OneLineHexDataChar_KeyDown(Me.TextNowPositionC_U(5), Me.HexDataCharCountC_U(5), Me.deleteCountC_U(5), Me.blnInsertModeC_U(5), Sec6Context, e.KeyCode, e.KeyValue)

        ElseIf Me.rbSend_A.Checked = True Then  '文本输入和十六进制文本输入不一样，十六进制只要一直输入就好，而文本输入方式是在一个一个输入，并在切换输入模式的时候才将输入的文本转化为16进制的
            '输入字符串的时候判断光标位置，光标位置在到临近的左右空格内，不然没作用，利用字符串中filter的参数选择执行替换或者插入，filter参数一定要是一样的 
            If e.KeyCode = Keys.ControlKey Then
                ' blnCACtrlV(5) is raised by the press of the Ctrl key itself, not by V, and
                ' Sec6Context_KeyUp consumes it on the next key release in this box, whichever key
                ' that is.
                Me.blnCACtrlV(5) = True
                Exit Sub
            End If
            If e.KeyCode = Keys.Insert Then
                ' The Insert key flips blnInsertModeC_A(5), an array separate from blnInsertModeC
                ' and blnInsertModeC_U; any other key falls through with no KeyDown work in this
                ' mode.
                Me.blnInsertModeC_A(5) = Not Me.blnInsertModeC_A(5)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches the typed character by mode; in the rbSend_A branch the byte buffer bData6 is
    ''' built as each character is typed rather than afterwards.
    ''' </summary>
    Private Sub Sec6Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec6Context.KeyPress
        If Me.blnBinaryContex Then
            HexDataChar_KeyPress(Sec6Context, e, Me.TextNowPositionC(5), Me.HexDataCharCountC(5), Me.blnHasNeedAppendSpaceC(5))
        ElseIf Me.rbSend_U.Checked = True Then
            HexDataChar_KeyPress(Sec6Context, e, Me.TextNowPositionC_U(5), Me.HexDataCharCountC_U(5), Me.blnHasNeedAppendSpaceC_U(5))

        ElseIf Me.rbSend_A.Checked = True Then '字符串只需要转换输入字符,在失去焦点事件中转化bData,键盘相应，暂时不考虑空格的处理 '现在考虑在输入的时候将内存处理好，输出就是内存
            ' SelectionStart is read during KeyPress, before the text box inserts the character,
            ' so it gives the position where the new character goes in; bData6 and
            ' blnASCIIMemEstablish(5) travel with the call.
            MakeOneAMem(Sec6Context, e.KeyChar, Sec6Context.SelectionStart, Me.blnInsertModeC(5), bData6, Me.blnASCIIMemEstablish(5))
        End If
    End Sub
    ''' <summary>
    ''' Completes what KeyDown started: a raised paste flag routes to the paste helper, otherwise
    ''' the per-key helper runs; in rbSend_A mode only a pending Ctrl press leads to any work.
    ''' </summary>
    Private Sub Sec6Context_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec6Context.KeyUp
        If Me.blnBinaryContex Then
            ' The paste check comes first, so pasted text is handled once as a block; the flag is
            ' lowered after the call, so a later release, for instance of Ctrl after V, takes the
            ' ordinary per-key path.
            If Me.blnCUBCtrlV(5) Then
                HexData_CharPasteUp(Me.TextNowPositionC(5), Me.HexDataCharCountC(5), Me.blnInsertModeC(5), Sec6Context)
                Me.blnCUBCtrlV(5) = False
            Else
                '算法如下：从text 光标所在位置开始往右逐个删除，直到删除量达到要求数量
                HexDataChar_KeyUp(Sec6Context, e.KeyCode, e.KeyValue, Me.TextNowPositionC(5), Me.HexDataCharCountC(5), Me.blnInsertModeC(5), Me.blnNeedInsertSpaceBehind(1, 5), Me.blnNeedInsertSpaceBefore(1, 5), Me.blnInsertNum)
                ' VB's And evaluates both sides; the scan to the right runs only when the shared
                ' nKeyDown record reports iKeyDown of at least 2 together with bKeyInMiddle, so
                ' iKeyDown 3 with bKeyInMiddle True runs it and iKeyDown 1 never does.
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    HexData_CharScanToRight(Sec6Context)
                End If

            End If
        ElseIf Me.rbSend_U.Checked = True Then  '对于Unicode 状态下的数字、拉丁字母、和结点字母都可以处理
            ' Same sequence as the binary branch but on the _U arrays, while blnCUBCtrlV(5) is the
            ' same flag both branches read and clear.
            If Me.blnCUBCtrlV(5) Then
                HexData_CharPasteUp(Me.TextNowPositionC_U(5), Me.HexDataCharCountC_U(5), Me.blnInsertModeC_U(5), Sec6Context)
                Me.blnCUBCtrlV(5) = False
            Else
                '算法如下：从text 光标所在位置开始往右逐个删除，直到删除量达到要求数量
                HexDataChar_KeyUp(Sec6Context, e.KeyCode, e.KeyValue, Me.TextNowPositionC_U(5), Me.HexDataCharCountC_U(5), Me.blnInsertModeC_U(5), Me.blnNeedInsertSpaceBehind_U(1, 5), Me.blnNeedInsertSpaceBefore_U(1, 5), Me.blnInsertNum)
                If nKeyDown.iKeyDown >= 2 And nKeyDown.bKeyInMiddle Then
                    HexData_CharScanToRight(Sec6Context)
                End If

            End If
        ElseIf Me.rbSend_A.Checked = True Then  '以下对Ctrl+V后的粘贴内容进行处理，根据编码格式自动判断类型
            ' The flag is lowered before any conversion work, so one Ctrl press leads to one pass
            ' here; MakeACtrlVMem reads the caret position as it stands after the paste, then the
            ' whole box text is classified.
            If Me.blnCACtrlV(5) = True Then
                Me.blnCACtrlV(5) = False
                MakeACtrlVMem(Sec6Context, Sec6Context.SelectionStart, Me.blnInsertModeC(5), bData6, Me.blnASCIIMemEstablish(5))
                ' Select Case True takes the first Case whose expression is True, so the order
                ' sets priority: the Traditional test, then Simplified, then ASCII, with the
                ' CStr2UBinA conversion as the fallback. Each test converts the whole text, and
                ' the winning case converts it a second time to store in bData6.
                Select Case True   '检测输入流的编码格式，如果是以UTF-8 -BOM 格式或者常用的Unicode格式，则转化为十六进制显示，如果是Big5Unicode ，则转化为括号的形式'数字转化的T\S的转化有问题 ,判断编码模式，十六进制数据只能输入0-F和空格
                    Case isTraditional(CStr2TBinA(Sec6Context.Text))
                        bData6 = CStr2TBinA(Sec6Context.Text)
                        ' Checking a radio button here changes how the form treats this text from
                        ' now on, alongside the bytes just stored.
                        Me.rbSend_T.Checked = True
                    Case isSimplified(CStr2SBinA(Sec6Context.Text))
                        bData6 = CStr2SBinA(Sec6Context.Text)
                        Me.rbSend_S.Checked = True
                    ' The ASCII case stores the bytes but leaves every radio button as it is, so
                    ' later keys keep the current routing.
                    Case isASCII(CStr2ABinA(Sec6Context.Text))
                        bData6 = CStr2ABinA(Sec6Context.Text)
                    Case Else
                        Me.bData6 = CStr2UBinA(Sec6Context.Text)
                        ' After this, later key events in the box take the rbSend_U branches,
                        ' because rbSend_U is tested before rbSend_A in every handler here.
                        Me.rbSend_U.Checked = True
                End Select
            End If
        End If
    End Sub


#End Region

#Region "六段结尾参数编辑"
    ''' <summary>
    ''' Same filtering as Sec5End_KeyDown, but on slot 5 of the E arrays for the section-six end
    ''' box.
    ''' </summary>
    Private Sub Sec6End_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec6End.KeyDown
        '首先处理二进制粘贴上来的数据
        If Me.blnBinaryContex = True Then
            ' The clipboard is emptied and no paste flag is set, matching the other end and head
            ' boxes.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                My.Computer.Clipboard.Clear()
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            ' The E arrays at slot 5; KeyPress and KeyUp of this box use the same slot.
            OneLineHexDataChar_KeyDown(Me.TextNowPositionE(5), Me.HexDataCharCountE(5), Me.deleteCountE(5), Me.blnInsertModeE(5), Sec6End, e.KeyCode, e.KeyValue)

        ElseIf Me.rbSend_U.Checked = True Then   '此处需要格外注意顺序问题，当不是十六进制数据的时候，Complete.RightToLeft = True才能生效来，为真，主要是对于数字开头的也要能获得右定位光标，但是对于十六进制数据，不需要有右定位，为了防止部分遗留，故在这里加以限定
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                My.Computer.Clipboard.Clear()
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            OneLineHexDataChar_KeyDown(Me.TextNowPositionE_U(5), Me.HexDataCharCountE_U(5), Me.deleteCountE_U(5), Me.blnInsertModeE_U(5), Sec6End, e.KeyCode, e.KeyValue)
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch as Sec5End_KeyPress, shifted to E slot 5.
    ''' </summary>
    Private Sub Sec6End_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec6End.KeyPress
        If Me.blnBinaryContex Then
            HexDataChar_KeyPress(Sec6End, e, Me.TextNowPositionE(5), Me.HexDataCharCountE(5), Me.blnHasNeedAppendSpaceE(5))
        ElseIf Me.rbSend_U.Checked = True Then
            HexDataChar_KeyPress(Sec6End, e, Me.TextNowPositionE_U(5), Me.HexDataCharCountE_U(5), Me.blnHasNeedAppendSpaceE_U(5))
        End If
    End Sub

    ''' <summary>
    ''' Passes row 2, column 5 of the space flags, the end row for section six.
    ''' </summary>
    Private Sub Sec6End_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec6End.KeyUp
        If Me.blnBinaryContex Then
            '算法如下：从text 光标所在位置开始往右逐个删除，直到删除量达到要求数量
            HexDataChar_KeyUp(Sec6End, e.KeyCode, e.KeyValue, Me.TextNowPositionE(5), Me.HexDataCharCountE(5), Me.blnInsertModeE(5), Me.blnNeedInsertSpaceBehind(2, 5), Me.blnNeedInsertSpaceBefore(2, 5), Me.blnInsertNum)
        ElseIf Me.rbSend_U.Checked = True Then
            HexDataChar_KeyUp(Sec6End, e.KeyCode, e.KeyValue, Me.TextNowPositionE_U(5), Me.HexDataCharCountE_U(5), Me.blnInsertModeE_U(5), Me.blnNeedInsertSpaceBehind_U(2, 5), Me.blnNeedInsertSpaceBefore_U(2, 5), Me.blnInsertNum)
        End If
    End Sub
#End Region

#Region "七段头部参数编辑"
    ''' <summary>
    ''' Section seven head: H arrays at slot 6, with the clipboard emptied on Ctrl+V and Enter
    ''' swallowed before the shared helper.
    ''' </summary>
    Private Sub Sec7Head_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec7Head.KeyDown
        '首先处理二进制粘贴上来的数据
        If Me.blnBinaryContex = True Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                My.Computer.Clipboard.Clear()
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            ' Slot 6 is the last slot any handler here uses, shared by the head and context boxes
            ' of section seven.
            OneLineHexDataChar_KeyDown(Me.TextNowPositionH(6), Me.HexDataCharCountH(6), Me.deleteCountH(6), Me.blnInsertModeH(6), Sec7Head, e.KeyCode, e.KeyValue)

        ElseIf Me.rbSend_U.Checked = True Then   '此处需要格外注意顺序问题，当不是十六进制数据的时候，Complete.RightToLeft = True才能生效来，为真，主要是对于数字开头的也要能获得右定位光标，但是对于十六进制数据，不需要有右定位，为了防止部分遗留，故在这里加以限定
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                My.Computer.Clipboard.Clear()
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            OneLineHexDataChar_KeyDown(Me.TextNowPositionH_U(6), Me.HexDataCharCountH_U(6), Me.deleteCountH_U(6), Me.blnInsertModeH_U(6), Sec7Head, e.KeyCode, e.KeyValue)
        End If
    End Sub

    ''' <summary>
    ''' Same dispatch as the other head boxes, with H slot 6.
    ''' </summary>
    Private Sub Sec7Head_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec7Head.KeyPress
        If Me.blnBinaryContex Then
            HexDataChar_KeyPress(Sec7Head, e, Me.TextNowPositionH(6), Me.HexDataCharCountH(6), Me.blnHasNeedAppendSpaceH(6))
        ElseIf Me.rbSend_U.Checked = True Then
            HexDataChar_KeyPress(Sec7Head, e, Me.TextNowPositionH_U(6), Me.HexDataCharCountH_U(6), Me.blnHasNeedAppendSpaceH_U(6))
        End If
    End Sub

    ''' <summary>
    ''' Passes row 0, column 6 of the space flags, the head row for section seven.
    ''' </summary>
    Private Sub Sec7Head_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec7Head.KeyUp
        If Me.blnBinaryContex Then
            '算法如下：从text 光标所在位置开始往右逐个删除，直到删除量达到要求数量
            HexDataChar_KeyUp(Sec7Head, e.KeyCode, e.KeyValue, Me.TextNowPositionH(6), Me.HexDataCharCountH(6), Me.blnInsertModeH(6), Me.blnNeedInsertSpaceBehind(0, 6), Me.blnNeedInsertSpaceBefore(0, 6), Me.blnInsertNum)
        ElseIf Me.rbSend_U.Checked = True Then
            HexDataChar_KeyUp(Sec7Head, e.KeyCode, e.KeyValue, Me.TextNowPositionH_U(6), Me.HexDataCharCountH_U(6), Me.blnInsertModeH_U(6), Me.blnNeedInsertSpaceBehind_U(0, 6), Me.blnNeedInsertSpaceBefore_U(0, 6), Me.blnInsertNum)
        End If
    End Sub
#End Region

#Region "七段参数编辑"
    ''' <summary>
    ''' Mirrors Sec6Context_KeyDown for section seven: DataEnter is called with 7 before any mode
    ''' test, and the C arrays, blnCUBCtrlV, blnCACtrlV and blnInsertModeC_A use slot 6.
    ''' </summary>
    Private Sub Sec7Context_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Sec7Context.KeyDown  '不能换行需要在此添加
        '读取第六段数据的规则：十六进制 一个字节用空格隔开：ASCII编码时，一个一个输入，输入第二个字母时确认第一个的字节数，不够的话自动补零，输入的字符串的最后HC=HC+Math.Ceiling（len（str）/2）*2-len(str),char数和输入的不相等不要添加值；如果输入的是整数，那么以整数和字符串间的最后一个逗号分割，逗号后面是数，前面是字符串
        If e.KeyCode = Keys.Enter Then DataEnter(Sec7Context, 7)
        If Me.blnBinaryContex Then
            ' Raises blnCUBCtrlV(6) and leaves the clipboard intact, unlike the head and end
            ' boxes, so the text box still performs the paste.
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                Me.blnCUBCtrlV(6) = True
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            ' C arrays at slot 6; Enter has already gone through DataEnter and is suppressed
            ' above, so it never reaches this helper.
            OneLineHexDataChar_KeyDown(Me.TextNowPositionC(6), Me.HexDataCharCountC(6), Me.deleteCountC(6), Me.blnInsertModeC(6), Sec7Context, e.KeyCode, e.KeyValue)

        ElseIf Me.rbSend_U.Checked = True Then
            If My.Computer.Keyboard.CtrlKeyDown And e.KeyCode = Keys.V Then  '对于回车的处理，经测试，遇到回车会直接进入文本1 的事件，故在这里只需要处理退格键
                Me.blnCUBCtrlV(6) = True
                Exit Sub
            End If

            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True
                Exit Sub
            End If
            OneLineHexDataChar_KeyDown(Me.TextNowPositionC_U(6), Me.HexDataCharCountC_U(6), Me.deleteCountC_U(6), Me.blnInsertModeC_U(6), Sec7Context, e.KeyCode, e.KeyValue)

        ElseIf Me.rbSend_A.Checked = True Then  '文本输入和十六进制文本输入不一样，十六进制只要一直输入就好，而文本输入方式是在一个一个输入，并在切换输入模式的时候才将输入的文本转化为16进制的
            '输入字符串的时候判断光标位置，光标位置在到临近的左右空格内，不然没作用，利用字符串中filter的参数选择执行替换或者插入，filter参数一定要是一样的 
            If e.KeyCode = Keys.ControlKey Then
                ' Raised on the press of Ctrl alone, the same way blnCACtrlV(5) is raised for
                ' section six.
                Me.blnCACtrlV(6) = True
                Exit Sub
            End If
            If e.KeyCode = Keys.Insert Then
                ' Flips blnInsertModeC_A(6), the separate insert flag for this box in rbSend_A
                ' mode.
                Me.blnInsertModeC_A(6) = Not Me.blnInsertModeC_A(6)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches the typed character by mode, with C slot 6 in the binary and rbSend_U branches
    ''' and bData7 in the rbSend_A branch.
    ''' </summary>
    Private Sub Sec7Context_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Sec7Context.KeyPress
        If Me.blnBinaryContex Then
            HexDataChar_KeyPress(Sec7Context, e, Me.TextNowPositionC(6), Me.HexDataCharCountC(6), Me.blnHasNeedAppendSpaceC(6))
        ElseIf Me.rbSend_U.Checked = True Then
            HexDataChar_KeyPress(Sec7Context, e, Me.TextNowPositionC_U(6), Me.HexDataCharCountC_U(6), Me.blnHasNeedAppendSpaceC_U(6))

        ElseIf Me.rbSend_A.Checked = True Then '字符串只需要转换输入字符,在失去焦点事件中转化bData,键盘相应，暂时不考虑空格的处理 '现在考虑在输入的时候将内存处理好，输出就是内存
            ' Builds bytes into bData7 at the caret position read before the character is
            ' inserted, using slot 6 of blnInsertModeC and blnASCIIMemEstablish.
            MakeOneAMem(Sec7Context, e.KeyChar, Sec7Context.SelectionStart, Me.blnInsertModeC(6), bData7, Me.blnASCIIMemEstablish(6))
            '调用键盘输入一个一个输入函数
        End If
    End Sub
#End Region


End Class
