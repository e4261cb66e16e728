Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms from a test: pumps the message loop, answers a modal dialog when it
''' shows, and reaches the forms' private members the way their own handlers do.
''' </summary>
Friend Module UI
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Runs Application.DoEvents until done() is true or the time is up.</summary>
    Function Pump(done As Func(Of Boolean), Optional seconds As Double = 5) As Boolean
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If done() Then Return True
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < limit
        Return False
    End Function

    ''' <summary>
    ''' When a visible form that fits shows (a modal dialog too), runs answer on it once; stopping
    ''' the timer it gives ends the wait.
    ''' </summary>
    Function WhenShown(fits As Func(Of Form, Boolean), answer As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Visible AndAlso fits(f) Then
                                       t.Stop()
                                       answer(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Answers the next message box with its close box; the function gives its caption.</summary>
    Function CloseMessageBox() As Func(Of String)
        Dim caption As String = Nothing
        WhenShown(Function(f) f.GetType().Name = "MessageBoxForm", Sub(f)
                                                                     caption = f.Text
                                                                     f.Close()
                                                                 End Sub)
        Return Function() caption
    End Function

    ''' <summary>
    ''' Answers the next file dialog with its Open or Save button, for the file name it was given,
    ''' once it has listed its folder: answered sooner, Mono's dialog hangs.
    ''' </summary>
    Sub AcceptFileDialog()
        WhenShown(Function(f) f.Text = "Open" OrElse f.Text = "Save As",
                  Sub(f)
                      Pump(Function() False, 2)
                      f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                  End Sub)
    End Sub

    ''' <summary>A private field, or a private WithEvents control or port, of the form.</summary>
    Function Field(target As Object, name As String) As Object
        Dim f = target.GetType().GetField(name, Flags)
        If f IsNot Nothing Then Return f.GetValue(target)
        Return target.GetType().GetProperty(name, Flags).GetValue(target)
    End Function

    ''' <summary>Calls a private handler or helper of the form by name.</summary>
    Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Flags).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Types into a box through the form's own KeyDown, KeyPress and KeyUp handlers of that box
    ''' (named box_KeyDown ...), inserting each character as the box would when KeyPress leaves it
    ''' unhandled. A Keys value presses that key; Left and Right also move the caret, Ctrl+V pastes.
    ''' Upper-case letters are typed with Shift held; Shift or Ctrl goes down first and keeps its bit
    ''' in KeyValue, as Mono sends them.
    ''' </summary>
    Sub TypeInto(form As Object, box As TextBoxBase, ParamArray keysOrText() As Object)
        For Each item In keysOrText
            If TypeOf item Is Keys Then
                Press(form, box, item, Nothing)
            Else
                For Each c As Char In CStr(item)
                    Press(form, box, CType(AscW(Char.ToUpper(c)), Keys) Or If(Char.IsUpper(c), Keys.Shift, Keys.None), c)
                Next
            End If
        Next
    End Sub

    Private Sub Press(form As Object, box As TextBoxBase, key As Keys, c As Char?)
        Dim modifier = key And Keys.Modifiers
        Dim held = If(modifier = Keys.Shift, Keys.ShiftKey, Keys.ControlKey)
        If modifier <> Keys.None Then CallPrivate(form, box.Name & "_KeyDown", box, New KeyEventArgs(held Or modifier))
        Dim down As New KeyEventArgs(key)
        CallPrivate(form, box.Name & "_KeyDown", box, down)
        If key = (Keys.Control Or Keys.V) AndAlso Not down.SuppressKeyPress Then box.Paste()
        If key = Keys.Left Then box.SelectionStart = Math.Max(0, box.SelectionStart - 1)
        If key = Keys.Right Then box.SelectionStart += 1
        If c.HasValue AndAlso Not down.SuppressKeyPress Then
            Dim press As New KeyPressEventArgs(c.Value)
            CallPrivate(form, box.Name & "_KeyPress", box, press)
            If Not press.Handled Then box.SelectedText = c.Value
        End If
        CallPrivate(form, box.Name & "_KeyUp", box, New KeyEventArgs(key))
        If modifier <> Keys.None Then CallPrivate(form, box.Name & "_KeyUp", box, New KeyEventArgs(held))
    End Sub

    ''' <summary>
    ''' Each test starts as a new user would: default settings, no saved send box, and the shared
    ''' port, head and received-bytes memory as the program starts them.
    ''' </summary>
    Sub Fresh()
        App.Settings.Reset()
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "MainContext.xtx"))
        RSettings = New privateModule.RSSettings
        Heads = New privateModule.HeadASettings
        pReceive = New ReceiveModule.ReceiveMemory
    End Sub
End Module
