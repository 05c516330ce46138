''' <summary>
''' A floating window that shows either a countdown or, when stopped, the current clock, over a skin
''' image that sets its size and the colors and positions of its labels. Its mode comes from
''' mObjDateTime.mPrpAction, which decides which timer runs, what mPrDiasplayValue writes and which
''' sound lblTimeValue_Click plays. The window's position and lock state are read through
''' clsConfigFile in mPrSetForm, and written back on close and on an unlocked mouse-up. When
''' clsCnsts.CONFIGGING_STATUS is set, Load skips all of this and shows controls that save the
''' current label layout as a new skin.
''' </summary>
Public Class frmFloatScr
    ''' <summary>
    ''' Built in mPrLoadConfig from the startup path, the skin folder, the skin name and the skin
    ''' file name; it is reset to the default skin if loading fails.
    ''' </summary>
    Private mStrBackGroundImgPath As String
    ''' %指示窗体在被拖动中
    Private mBlnFormDragging As Boolean = False
    ''' %被鼠标选中的窗体坐标
    Private mObjPointClicked As Point
    ''' <summary>
    ''' The copy of the skin image used as the background; mPrLoadConfig disposes it before it is
    ''' replaced.
    ''' </summary>
    Private mObjBmp As Bitmap
    ''' <summary>
    ''' These four strings are passed to mPrCalDisplayDateTime and shown in the label, and
    ''' lblTimeValue_Click converts them with CInt, so they must hold numeric text.
    ''' </summary>
    Private mStrDays As String = clsCnsts.CONST_ZERO_VALUE
    Private mStrHours As String = clsCnsts.CONST_ZERO_VALUE
    Private mStrMins As String = clsCnsts.CONST_ZERO_VALUE
    Private mStrSecs As String = clsCnsts.CONST_ZERO_VALUE
    ''' <summary>
    ''' Exposed by mPrpDateTime; its mPrpAction chooses the timers, the display format and the sound
    ''' mode.
    ''' </summary>
    Private mObjDateTime As New clsCalDateTime
    Private mObjConfigFForm As New clsConfigFloatForm
    Private mObjSound As New clsPlaySound
    Private mObjConfigFileStruct As New clsConfigStruct
    Private mObjConfigSkinStruct As New clsConfigSkinStruct

    Public Sub New()
        InitializeComponent()
        ' MouseDown is attached by hand here because frmFloatScr_MouseDown has no Handles clause,
        ' unlike MouseUp and MouseMove.
        AddHandler Me.MouseDown, AddressOf frmFloatScr_MouseDown
        AddHandler lblTitle.MouseDown, AddressOf frmFloatScr_MouseDown
        AddHandler lblTimeValue.MouseDown, AddressOf frmFloatScr_MouseDown
    End Sub

    Public Property mPrpDateTime() As clsCalDateTime
        Get
            Return mObjDateTime
        End Get
        Set(ByVal value As clsCalDateTime)
            mObjDateTime = value
        End Set
    End Property

    Private Sub frmFloatScr_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saving here stores the position and lock state, including the lock set by chkLockForm,
        ' which mouse-up never saves while locked.
        Call mPrSaveForm()
        frmTimer.Refresh()
    End Sub

    Private Sub frmFloatScr_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' In configuring mode no config, timers or display are set up; only the skin-save controls
        ' are shown.
        If Not clsCnsts.CONFIGGING_STATUS Then
            Call mPrLoadConfig()
            Call mPrSetForm()
            Call mPrInitTimer()
            Call mPrDiasplayValue()
        Else
            Call mPrSaveSkinConfig()
        End If
    End Sub

    Private Sub frmFloatScr_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A locked (topmost) form is not dragged. The grab point is kept in the coordinates of the
        ' control that was pressed, which frmFloatScr_MouseMove subtracts from the cursor.
        If TopMost = False And e.Button = MouseButtons.Left Then
            mBlnFormDragging = True
            mObjPointClicked = e.Location
            Me.Cursor = Cursors.SizeAll
        End If
    End Sub

    Private Sub frmFloatScr_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, lblTitle.MouseUp, lblTimeValue.MouseUp
        ' Every unlocked mouse-up writes the position, even a click without a drag.
        If TopMost = False Then
            mBlnFormDragging = False
            Me.Cursor = Cursors.Default
            Call mPrSaveForm()
        End If
    End Sub

    Private Sub frmFloatScr_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, lblTitle.MouseMove, lblTimeValue.MouseMove
        If mBlnFormDragging Then
            ' With the form's client origin at screen (100,100) and a grab at (10,5), a move to
            ' (13,5) gives screen (113,105), and subtracting the grab point places the form at
            ' (103,100), 3 pixels right. The border term is multiplied by zero and adds nothing.
            Dim tmpPoint As Point = Me.PointToScreen(New Point(e.X, e.Y))
            tmpPoint.Offset(-(mObjPointClicked.X), -(mObjPointClicked.Y + (SystemInformation.BorderSize.Height * 0)))
            Me.Location = tmpPoint
        End If
    End Sub

    Private Sub frmFloatScr_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Every repaint re-applies the timer state and the text, and it re-reads the config, so
        ' mPrpOnClockWithYear is current when lblTimeValue_Click uses it.
        Call mPrInitTimer()
        Call mPrDiasplayValue()
        Call clsConfigFile.mFnReadConfig(mObjConfigFileStruct)

    End Sub

    Private Sub lblClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblClose.Click
        ' Close raises FormClosing, which saves the position before the main form refreshes.
        Me.Close()
        frmTimer.Refresh()
        frmTimer.ctlContextMenuStrip.Refresh()
    End Sub
    Private Sub ShowMain_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowMain_ToolStripMenuItem.Click
        frmTimer.Visible = True
        frmTimer.WindowState = FormWindowState.Normal
        frmTimer.ShowInTaskbar = True
    End Sub

    Private Sub chkLockForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLockForm.Click
        ' Only TopMost and the checkbox text and tooltip change here; the new state is written on
        ' close.
        If TopMost Then
            TopMost = False
            chkLockForm.Text = clsCnsts.CONST_UNCHECKED_VALUE
            ctlToolTip.SetToolTip(chkLockForm, clsCnsts.CONST_LOCK)
        Else
            TopMost = True
            chkLockForm.Text = clsCnsts.CONST_CHECKED_VALUE
            ctlToolTip.SetToolTip(chkLockForm, clsCnsts.CONST_UNLOCK)
        End If
    End Sub


    ''' <summary>
    ''' ctlTimer and ctlNowTimer share this handler.
    ''' </summary>
    Private Sub ctlTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctlTimer.Tick, ctlNowTimer.Tick
        Call mPrInitTimer()
        Call mPrDiasplayValue()
        ' Announcing is turned back on only when none of the three sound threads is running.
        If mObjSound.mPrpLeftTimeThreadStatus <> Threading.ThreadState.Running And mObjSound.mPrpNowTimeWithYearThreadStatus <> Threading.ThreadState.Running And mObjSound.mPrpNowTimeThreadStatus <> Threading.ThreadState.Running Then
            lblTimeValue.Enabled = True
            Sound_ToolStripMenuItem.Enabled = True
        End If

    End Sub

    Private Sub lblTimeValue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTimeValue.Click, Sound_ToolStripMenuItem.Click
        ' Disabled so a second announcement cannot start over a running one. A timer tick turns
        ' these back on, or while paused the next repaint.
        lblTimeValue.Enabled = False
        Sound_ToolStripMenuItem.Enabled = False
        ' When stopped, the current clock is announced, with year, month and day only if the
        ' config asks for them. Otherwise the remaining time is announced.
        If mObjDateTime.mPrpAction = clsCalDateTime.EumAction.STOPED Then
            Dim tmp As Date = Date.Now
            mObjSound.mPrpHours = tmp.Hour
            mObjSound.mPrpMins = tmp.Minute
            mObjSound.mPrpSecs = tmp.Second
            If mObjConfigFileStruct.mPrpOnClockWithYear Then
                mObjSound.mPrpYear = tmp.Year
                mObjSound.mPrpMonth = tmp.Month
                mObjSound.mPrpDate = tmp.Day
                mObjSound.mPrPlayTimeSound(clsPlaySound.enmSoundMode.NOW_WITH_YEAR)
            Else
                mObjSound.mPrPlayTimeSound(clsPlaySound.enmSoundMode.NOW)
            End If

        Else
            ' These are the parts last shown in the label, converted back with CInt.
            mObjSound.mPrpDays = CInt(mStrDays)
            mObjSound.mPrpHours = CInt(mStrHours)
            mObjSound.mPrpMins = CInt(mStrMins)
            mObjSound.mPrpSecs = CInt(mStrSecs)
            mObjSound.mPrPlayTimeSound(clsPlaySound.enmSoundMode.TIME_LEFT)
        End If
    End Sub

    Private Sub SkinSetting_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkinSetting_ToolStripMenuItem.Click
        frmTimer.ctlContextMenuStrip.Enabled = False
        ' ShowDialog blocks until the skin dialog closes; the main context menu stays disabled
        ' meanwhile.
        frmSkinSetting.ShowDialog()
        frmTimer.ctlContextMenuStrip.Enabled = True
        ' Reloading applies any skin chosen in the dialog.
        Call mPrLoadConfig()
    End Sub

    Private Sub Exit_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Exit_ToolStripMenuItem.Click
        ' The window is closed and disposed before the whole application exits.
        Me.Close()
        Me.Dispose()
        Application.Exit()
    End Sub


#Region "通用函数"
    Private Sub lblTimeValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTimeValue.TextChanged, lblTitle.TextChanged
        ' The time label's tooltip repeats its text and adds the click-to-hear hint.
        ctlToolTip.SetToolTip(lblTitle, lblTitle.Text)
        ctlToolTip.SetToolTip(lblTimeValue, lblTimeValue.Text + vbCr + clsCnsts.CONST_CLICK_SOUND)
    End Sub

    ''' <summary>
    ''' Restores the saved position and lock, and sets the lock checkbox text and tooltip to match
    ''' TopMost.
    ''' </summary>
    Private Sub mPrSetForm()
        clsConfigFile.mFnReadFFormConfig(mObjConfigFForm)
        Me.Location = mObjConfigFForm.mPrpLocation
        Me.TopMost = mObjConfigFForm.mPrpLocked
        If Me.TopMost Then
            chkLockForm.Text = clsCnsts.CONST_CHECKED_VALUE
            ctlToolTip.SetToolTip(chkLockForm, clsCnsts.CONST_UNLOCK)
        Else
            chkLockForm.Text = clsCnsts.CONST_UNCHECKED_VALUE
            ctlToolTip.SetToolTip(chkLockForm, clsCnsts.CONST_LOCK)
        End If
        ctlToolTip.SetToolTip(lblClose, clsCnsts.CONST_CLOSE)
    End Sub
    Private Sub mPrSaveForm()
        mObjConfigFForm.mPrpLocation = Me.Location
        mObjConfigFForm.mPrpLocked = Me.TopMost
        clsConfigFile.mFnWriteFFormConfig(mObjConfigFForm)
    End Sub
    Private Sub mPrInitTimer()
        lblTitle.Text = mObjDateTime.mPrpPjName
        ' The interval is set before either timer is enabled.
        ctlTimer.Interval = clsCnsts.CONST_INTERVAL
        ' Only ctlTimer is ever enabled here; ctlNowTimer is always disabled. In STOPED, ctlTimer
        ' keeps running so the shown clock keeps updating.
        If mObjDateTime.mPrpAction = clsCalDateTime.EumAction.RUNNING Then
            ctlNowTimer.Enabled = False
            ctlTimer.Enabled = True
        ElseIf mObjDateTime.mPrpAction = clsCalDateTime.EumAction.PAUSE Then
            ctlTimer.Enabled = False
            ctlNowTimer.Enabled = False
            ' No tick turns announcing back on while paused, so it is turned on here.
            lblTimeValue.Enabled = True
            Sound_ToolStripMenuItem.Enabled = True
        ElseIf mObjDateTime.mPrpAction = clsCalDateTime.EumAction.STOPED Then
            ctlTimer.Enabled = True
            ctlNowTimer.Enabled = False
        End If
    End Sub

    Private Sub mPrDiasplayValue()
        ' RUNNING and PAUSE both show the countdown, with %P1 to %P4 replaced by days, hours,
        ' minutes and seconds. Any other action shows the current time in CONST_NOW_FORMAT.
        If mObjDateTime.mPrpAction = clsCalDateTime.EumAction.RUNNING Or mObjDateTime.mPrpAction = clsCalDateTime.EumAction.PAUSE Then
            mObjDateTime.mPrCalDisplayDateTime(mStrDays, mStrHours, mStrMins, mStrSecs)
            lblTimeValue.Text = clsCnsts.CONST_TIME_VALUE.Replace("%P1", mStrDays).Replace("%P2", mStrHours).Replace("%P3", mStrMins).Replace("%P4", mStrSecs)
        Else
            lblTimeValue.Text = clsCnsts.CONST_NOW_VALUE.Replace("%P1", Date.Now.ToString(clsCnsts.CONST_NOW_FORMAT))
        End If
    End Sub

    ''' <summary>
    ''' Moves and recolors the labels from the skin config. Pixels matching TransparencyKey are
    ''' drawn transparent, which lets the skin image shape the window.
    ''' </summary>
    Private Sub mPrSetSkin()
        '读取皮肤配置
        clsConfigFile.mFnReadSkinConfig(mObjConfigSkinStruct)
        With mObjConfigSkinStruct
            lblClose.ForeColor = .mPrpCloseBtmColor
            lblClose.Location = .mPrpCloseBtmLocation

            chkLockForm.ForeColor = .mPrpLockBtmColor
            chkLockForm.Location = .mPrpLockBtmLocation

            lblTitle.ForeColor = .mPrpTitleColor
            lblTitle.Location = .mPrpTitleLocation
            lblTimeValue.ForeColor = .mPrpNumColor
            lblTimeValue.Location = .mPrpNumLocation
            Me.TransparencyKey = .mPrpTransparentColor
        End With


    End Sub



    ''' <summary>
    ''' The order matters. The config gives the skin name, the image is loaded, and the form is
    ''' sized to the image before mPrSetSkin places the labels within it.
    ''' </summary>
    Public Sub mPrLoadConfig()
        clsConfigFile.mFnReadConfig(mObjConfigFileStruct)
        clsChkRegKey.mPraChkKey()
        mStrBackGroundImgPath = Application.StartupPath + clsCnsts.CONST_SKIN_FLORDER + mObjConfigFileStruct.mPrpSkinName + clsCnsts.CONST_SKIN_FILE
        mObjConfigSkinStruct.mPrpSkinName = mObjConfigFileStruct.mPrpSkinName
        Dim tmpImg As Image
        Try
            ' Backslashes are turned into the platform's separator so the path also works where it
            ' differs.
            tmpImg = Image.FromFile(mStrBackGroundImgPath.Replace("\", IO.Path.DirectorySeparatorChar))
        Catch ex As Exception
            MessageBox.Show(Replace(clsCnsts.CONST_MSG_USE_SKIN_ERROR, "%P1", mObjConfigSkinStruct.mPrpSkinName) + "将使用默认皮肤！", clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' On failure the default skin is loaded, and its name is written back so the next
            ' start does not fail again. This second load is outside the Try.
            mStrBackGroundImgPath = Application.StartupPath + clsCnsts.CONST_SKIN_FLORDER + clsCnsts.CONST_SKIN_DEFAULT_NAME + clsCnsts.CONST_SKIN_FILE
            tmpImg = Image.FromFile(mStrBackGroundImgPath.Replace("\", IO.Path.DirectorySeparatorChar))
            mObjConfigFileStruct.mPrpSkinName = clsCnsts.CONST_SKIN_DEFAULT_NAME
            mObjConfigSkinStruct.mPrpSkinName = clsCnsts.CONST_SKIN_DEFAULT_NAME
            clsConfigFile.mFnWriteSkinName(clsCnsts.CONST_SKIN_DEFAULT_NAME)
        End Try
        ' Copies into a new Bitmap and disposes the loaded image, because Image.FromFile keeps the
        ' skin file locked while its image lives. The previous skin's copy is released first.
        If Not IsNothing(mObjBmp) Then mObjBmp.Dispose()
        mObjBmp = New Bitmap(tmpImg)
        tmpImg.Dispose()
        Me.BackgroundImage = mObjBmp
        ' The window takes exactly the size of the skin image.
        Me.Size = Me.BackgroundImage.Size

        Call mPrSetSkin()

    End Sub

    Private Sub mPrSaveSkinConfig()
        '保存皮肤
        Me.Size = New Point(386, 273)
        btmSaveSkin.Visible = True
        txtSkinName.Visible = True
    End Sub

    ''' <summary>
    ''' Records the current colors, label positions and TransparencyKey as a new skin under the name
    ''' typed in txtSkinName.
    ''' </summary>
    Private Sub btmSaveSkin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btmSaveSkin.Click
        Dim tmpSkinConigStruct As New clsConfigSkinStruct
        With tmpSkinConigStruct
            .mPrpSkinName = txtSkinName.Text
            .mPrpCloseBtmColor = lblClose.ForeColor
            .mPrpCloseBtmLocation = lblClose.Location

            .mPrpLockBtmColor = chkLockForm.ForeColor
            .mPrpLockBtmLocation = chkLockForm.Location

            .mPrpNumColor = lblTimeValue.ForeColor
            .mPrpNumLocation = lblTimeValue.Location

            .mPrpTitleColor = lblTitle.ForeColor
            .mPrpTitleLocation = lblTitle.Location
            .mPrpTransparentColor = Me.TransparencyKey
        End With
        clsConfigFile.mFnWriteSkinConfig(tmpSkinConigStruct)
    End Sub

#End Region

End Class
