''' <summary>
''' A small dialog that shows fixed help text and lets the user either dismiss it or open a web
''' page. When the form loads, a label is filled with a built-in multi-line string. The OK button
''' sets the dialog result and closes the form. The link label passes a web address to the operating
''' system. The handlers share no state, so they can run in any order.
''' </summary>
Public Class frmHelp

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' For a modal form, ShowDialog returns this value to the caller, so the caller sees OK
        ' however the dialog closes from this button.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        ' Close, not Dispose: under Mono, a dialog disposed inside ShowDialog leaves the other
        ' windows disabled. Callers create a new frmHelp for each showing.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Load runs once for each instance, before the form first appears. Because callers create a
    ''' new frmHelp for each showing, this text is rebuilt every time the help is opened.
    ''' </summary>
    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This replaces any text set in the designer, so the help wording must be changed here.
        ' Lines are joined with vbCrLf, which the Label shows as line breaks. The leading spaces
        ' on continuation lines indent wrapped text under its item number, and the items are
        ' numbered by hand, so inserting one means renumbering those after it.
        Me.lblHelp.Text = "Introdction:" & vbCrLf & _
            vbCrLf & _
            "1.The RS-232/422/485 Communication Software add Suitable Head of Context can prevent to error receive or make " & vbCrLf & _
            "   identifier and extent transmission distance! Futhermore you can Tranform to WiFi or BlueTouth and UHF " & vbCrLf & _
            "   Tranmission !" & vbCrLf & _
            "2.This RS-232 Communication Program, not only the ASCII、Binary、Unicode、Traditional Chinese 、Simplified" & vbCrLf & _
            "   Chinese Five code Different. Also can transfer Universal Encoding." & vbCrLf & _
            "3.If you want see the ASCII、Traditional Chinese、Simplified Chinese of Binary or Unicode Encode, you can" & vbCrLf & _
            "   in SendBox and switch Suit Mode then switch to Binary or Unicode Mode to key in. You will see the Binary" & vbCrLf & _
            "   data or Unicode(UTF-8~32) Encoding Mode.On Binary and Unicode Switch, present the Binary Data is correct" & vbCrLf & _
            "   Binary Encode or Unicode(UTF-8~32) Encode. On Binary Mode User need Decide Self, the Data is Traditional" & vbCrLf & _
            "   Chinese or Simplified Chinese or ASCII.Ether or if you not switch to the other," & vbCrLf & _
            "   any Binary Data you Can press in. " & vbCrLf & _
            "4.The Communication parameter, and Head & End & Context Can Set, Can save! Convenient use next time." & vbCrLf & _
            "5.One Hex Data Need Two Hex Character and add One Space Character in each Hex Data." & vbCrLf & _
            "6.Can Import Any File. (Binary Mode Display.)" & vbCrLf & _
            "7.You can open the different Typing Function! (Multi Section Transformation)" & vbCrLf & _
            "8.In Multi Section Windows you can design Multi Protocal your self" & vbCrLf & _
            "9.Otherwise in Multi Section Windows the Context Section function is same of the foregoing, but you need " & vbCrLf & _
            "   decide in Context is Binary or None_Binary. But you can in some section of context key in None_Binary " & vbCrLf & _
            "   Context, then switch to Binary Context mode, then key in or import another section Binary Context Text, " & vbCrLf & _
            "   or Copy Main window Universal Binary Data, and so on. (If Binary Data is zero Character, this Binary Context" & vbCrLf & _
            "   Data will not switch another encoding mode.)" & vbCrLf & _
            "10.In Multi Section Windows, Head and End is Binary Mode only and Max 200 Binary Data. Context have 32767 " & vbCrLf & _
            "   Character Length." & vbCrLf & _
            "11.Must Install Universal Character. " & vbCrLf & _
            "12.Chinese Covert Universal remenber Chinese state Not equial there Universal character can convert Chinese !" & vbCrLf & _
            "13.If typing complete press Enter!" & vbCrLf & _
            "14.The Big Context Form have UTS Break Constant Software Technology !" & vbCrLf & _
            "15.No wire field and Card Reader and RS-485s/deci or Console Port Control Development is majer Application Apply !" & vbCrLf & _
            "16.If you do development in multi section windows, you want more than 23 Section, you can divide the context section !" & vbCrLf & _
            "   The context box is 32767 large of character!"


    End Sub

    ''' <summary>
    ''' Process.Start with a web address asks the operating system to open it with the default
    ''' handler, usually a browser. If that fails, the exception leaves this click handler.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://www.donate-site.example/donate/Paypal.aspx")

    End Sub
End Class
