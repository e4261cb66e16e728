''' <summary>
''' The port settings of the Big Context window: the same dialog over RSettings' ...2 members,
''' which frmBig's btnSave_Click saves.
''' </summary>
Public Class frmSetting2
    Inherits frmSetting

    ''' <summary>
    ''' The inherited Load handler calls this. It reads the ...2 members, so this dialog and the
    ''' main one keep separate choices.
    ''' </summary>
    Protected Overrides Sub ShowSettings()
        cmbCOMn.SelectedIndex = RSettings.cmbComnSelectedIndex2
        cmbBaud.SelectedIndex = RSettings.cmbBaudSelectedIndex2
        cmbParity.SelectedIndex = RSettings.cmbParitySelectedIndex2
        cmbDataBits.SelectedIndex = RSettings.cmbDataBitsSelectedIndex2
        cmbStopBits.SelectedIndex = RSettings.cmbStopBitsSelectedIndex2
        cmbHandShaking.SelectedIndex = RSettings.cmbHandShakingSelectedIndex2
        txtDefineSelf.Text = CStr(RSettings.intDefineSelf2)
        ' The AutoLoad box is hidden here; KeepSettings below never reads it.
        chkAutoLoad.Visible = False
        Me.Text = "Big Context RS-232 Setting"
    End Sub

    ''' <summary>
    ''' This replaces the base method without calling it, so nothing goes to My.Settings. The choice
    ''' stays in RSettings until it is saved elsewhere.
    ''' </summary>
    Protected Overrides Sub KeepSettings()
        RSettings.cmbComnSelectedIndex2 = cmbCOMn.SelectedIndex
        RSettings.cmbBaudSelectedIndex2 = cmbBaud.SelectedIndex
        RSettings.cmbParitySelectedIndex2 = cmbParity.SelectedIndex
        RSettings.cmbDataBitsSelectedIndex2 = cmbDataBits.SelectedIndex
        RSettings.cmbStopBitsSelectedIndex2 = cmbStopBits.SelectedIndex
        RSettings.cmbHandShakingSelectedIndex2 = cmbHandShaking.SelectedIndex
        RSettings.intDefineSelf2 = CInt(Val(txtDefineSelf.Text))
    End Sub

End Class
