''' <summary>
''' A settings dialog that loads a config struct, copies its flags and sound-file path into
''' checkboxes and a label, and enables Apply only while the controls differ from that struct. On
''' load it reads the config, calls clsChkRegKey.mPraChkKey, then fills the controls. Any checkbox
''' change or file pick runs the comparison again. Applying copies the controls into the struct,
''' writes the config and reads it back, checks the key again and refills the controls, which
''' disables Apply again.
''' </summary>
Public Class frmSetting

    ''' <summary>
    ''' Holds the settings as last loaded or applied. Every comparison and the Cancel write use this
    ''' struct, not the controls.
    ''' </summary>
    Private mObjConfigStruct As New clsConfigStruct

    ''' <summary>
    ''' Setting each Checked value fires chk_CheckedChanged, which can enable Apply partway through.
    ''' The last line disables it again, since the controls now match the struct.
    ''' </summary>
    Private Sub mPrSetCtls()
        If mObjConfigStruct.mPrpSystemLoad Then
            chkLoadSystemUp.Checked = True
        Else
            chkLoadSystemUp.Checked = False
        End If

        If mObjConfigStruct.mPrpRunLast Then
            chkRunLast.Checked = True
        Else
            chkRunLast.Checked = False
        End If

        If mObjConfigStruct.mPrpLoadMin Then
            chkLoadMin.Checked = True
        Else
            chkLoadMin.Checked = False
        End If

        If mObjConfigStruct.mPrpFFormOn Then
            chkFFormOn.Checked = True
        Else
            chkFFormOn.Checked = False
        End If

        If mObjConfigStruct.mPrpCloseMin Then
            chkCloseMin.Checked = True
        Else
            chkCloseMin.Checked = False
        End If

        If mObjConfigStruct.mPrpOnClock Then
            chkSoundEnabled.Checked = True
        Else
            chkSoundEnabled.Checked = False
        End If

        If mObjConfigStruct.mPrpOnClockWithYear Then
            chkWithYear.Checked = True
        Else
            chkWithYear.Checked = False
        End If

        lblMusicPath.Text = mObjConfigStruct.mPrpSoundFilePath.Trim
        btmApply.Enabled = False
    End Sub

    Private Sub mPrCheckApplyBtm()
        ' Apply stays disabled only when all seven checkboxes and the trimmed path equal the
        ' stored values. The comparisons use And, so every one of them is evaluated.
        If chkLoadSystemUp.Checked = mObjConfigStruct.mPrpSystemLoad And _
        chkSoundEnabled.Checked = mObjConfigStruct.mPrpOnClock And _
        chkLoadMin.Checked = mObjConfigStruct.mPrpLoadMin And _
        chkRunLast.Checked = mObjConfigStruct.mPrpRunLast And _
        chkFFormOn.Checked = mObjConfigStruct.mPrpFFormOn And _
        chkCloseMin.Checked = mObjConfigStruct.mPrpCloseMin And _
        chkWithYear.Checked = mObjConfigStruct.mPrpOnClockWithYear And _
        String.Compare(lblMusicPath.Text.Trim, mObjConfigStruct.mPrpSoundFilePath.Trim) = 0 Then

            btmApply.Enabled = False
        Else
            btmApply.Enabled = True

        End If
    End Sub

    Private Sub mPrAplly()
        ' The startup checkbox takes the value returned by mPrSetKey rather than what the user
        ' ticked, so the stored flag follows the result of that call.
        chkLoadSystemUp.Checked = clsChkRegKey.mPrSetKey(chkLoadSystemUp.Checked)
        mObjConfigStruct.mPrpSystemLoad = chkLoadSystemUp.Checked
        mObjConfigStruct.mPrpRunLast = chkRunLast.Checked
        mObjConfigStruct.mPrpLoadMin = chkLoadMin.Checked
        mObjConfigStruct.mPrpOnClock = chkSoundEnabled.Checked
        mObjConfigStruct.mPrpOnClockWithYear = chkWithYear.Checked
        mObjConfigStruct.mPrpFFormOn = chkFFormOn.Checked
        mObjConfigStruct.mPrpCloseMin = chkCloseMin.Checked
        mObjConfigStruct.mPrpSoundFilePath = lblMusicPath.Text

        ' Writing and then reading back means the struct, and the controls refilled below, show
        ' what was reloaded from the config.
        clsConfigFile.mFnWriteConfig(mObjConfigStruct)
        clsConfigFile.mFnReadConfig(mObjConfigStruct)
        clsChkRegKey.mPraChkKey()

        Me.mPrSetCtls()
    End Sub

    Private Sub lblMusicPath_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMusicPath.TextChanged
        ' Keeps the tooltip equal to the full path text whenever the label changes, including when
        ' the form first fills it.
        ctlToolTip.SetToolTip(lblMusicPath, lblMusicPath.Text)
    End Sub

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btmApply.Enabled = False

        clsConfigFile.mFnReadConfig(mObjConfigStruct)
        clsChkRegKey.mPraChkKey()
        Me.mPrSetCtls()
    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoadSystemUp.CheckedChanged, chkSoundEnabled.CheckedChanged, chkLoadMin.CheckedChanged, chkRunLast.CheckedChanged, chkFFormOn.CheckedChanged, chkCloseMin.CheckedChanged, chkWithYear.CheckedChanged
        mPrCheckApplyBtm()
    End Sub

    Private Sub btmBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmBrowse.Click
        Dim objFileDialog As New OpenFileDialog
        With objFileDialog
            .Filter = clsCnsts.CONST_MUSIC_FILE_TYPE
            .AddExtension = True
            .Title = clsCnsts.CONST_BROWSE
            .Multiselect = False
            ' The dialog opens at the stored path, not at an unapplied pick still shown in the
            ' label.
            .FileName = mObjConfigStruct.mPrpSoundFilePath

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                lblMusicPath.Text = .FileName
            End If
        End With
        objFileDialog.Dispose()

        ' This runs even when the dialog is cancelled. In that case the label is unchanged, so the
        ' result is the same.
        mPrCheckApplyBtm()
    End Sub

    Private Sub btmCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmCancel.Click
        ' Writes the struct, not the controls, so unapplied edits are dropped.
        clsConfigFile.mFnWriteConfig(mObjConfigStruct)
        Me.Close()
    End Sub

    Private Sub btmApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmApply.Click
        mPrAplly()
    End Sub

    Private Sub btmOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmOK.Click
        ' An enabled Apply means the controls differ from the struct, so OK saves only in that
        ' case.
        If btmApply.Enabled Then
            mPrAplly()
        End If
        Me.Close()
    End Sub
End Class
