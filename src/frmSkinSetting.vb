' Lets the user choose, edit, create and delete skins. Each skin is a subfolder of the skin folder
' under the startup path, holding an image and settings that clsConfigFile reads and writes. The
' list is filled from those folders. OK writes the selected name to the config and Cancel writes
' back the name read at load. The editor shows a skin image in pnlEditSpace with four labels the
' user drags and recolours. A transparent colour is picked by hovering over the image.
' mObjConfigEditSkinStruct holds the last loaded or saved settings, and mPrCheckChangeForEdit
' compares the controls against it to decide whether Save is enabled.
Imports System.Text.RegularExpressions

Public Class frmSkinSetting

    Inherits System.Windows.Forms.Form

#Region "窗体变量"

    Private mObjSkinList As New ArrayList '皮肤名称列表
    ''' <summary>
    ''' Filled by clsConfigFile.mFnReadConfig in mPrLoadConfig. Its skin name is what Cancel writes
    ''' back.
    ''' </summary>
    Private mObjConfigFileStruct As New clsConfigStruct '皮肤配置文件 
    ''' <summary>
    ''' Only its skin name is used here: it is the skin currently in use, which the list preselects
    ''' and which Delete refuses to remove.
    ''' </summary>
    Private mObjConfigSkinStruct As New clsConfigSkinStruct '皮肤配置结构

    ''' <summary>
    ''' Set by lbl_MouseDown and cleared by lbl_MouseUp. While it is True, lbl_MouseMove moves the
    ''' label under the mouse.
    ''' </summary>
    Private mBlnFormDragging As Boolean = False    '判断当前鼠标事件是否移动控件
    ''' <summary>
    ''' True while in transparent-colour pick mode. It is set in pnlEditSpace_DoubleClick and
    ''' cleared in pnlEditSpace_Click or mPrSetSkinEditerCtls. While it is True, mouse moves over
    ''' pnlEditSpace sample mObjBmp.
    ''' </summary>
    Private mBlnGetTransparentColor As Boolean = False '判断是否选取透明颜色

    ''' <summary>
    ''' The press point inside the label. It is subtracted in lbl_MouseMove so the label keeps the
    ''' same grip instead of jumping its corner to the cursor.
    ''' </summary>
    Private mObjPointClicked As Point '按钮鼠标左键点击点
    Private mStrEditedSkinName As String '编辑被编辑的皮肤名称
    ''' <summary>
    ''' The source Save copies the image from: either the skin's own image file set by
    ''' mPrSetEditSkin, or the file chosen in btmLoad_Click.
    ''' </summary>
    Private mStrBackGroundImgPath As String '编辑中皮肤背景路径
    ''' <summary>
    ''' Copy of the current background image, owned by the form. It is disposed before each
    ''' replacement, shown as pnlEditSpace's background, and read pixel by pixel in pick mode.
    ''' </summary>
    Private mObjBmp As Bitmap

    '选取透明颜色用

    Private mObjTransparentColor As Color '记录现透明颜色

    '编辑皮肤用
    Private mObjConfigEditSkinStruct As New clsConfigSkinStruct

    Public Sub New()
        InitializeComponent()
        ' All four draggable labels share lbl_MouseDown, which is bound here, while their MouseUp
        ' and MouseMove are bound through Handles clauses.
        AddHandler lblValue.MouseDown, AddressOf lbl_MouseDown
        AddHandler lblTitle.MouseDown, AddressOf lbl_MouseDown
        AddHandler lblLockForm.MouseDown, AddressOf lbl_MouseDown
        AddHandler lblClose.MouseDown, AddressOf lbl_MouseDown
    End Sub

#Region "控件事件"

    ''' <summary>
    ''' 窗体加载
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSkinSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '所有按钮可用
        mPrEnabledAllCtls()

        ' Must run before mPrSelectSkinValue, because it sets mObjConfigSkinStruct.mPrpSkinName,
        ' the name that is then selected.
        mPrLoadConfig()

        '设置原先皮肤为选中状态
        mPrSelectSkinValue(mObjConfigSkinStruct.mPrpSkinName)

        '设置皮肤编辑器控件
        mPrSetSkinEditerCtls()
    End Sub

    ''' <summary>
    ''' 确认按钮事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btmOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmOK.Click, lsbSkinName.DoubleClick

        ' Also reached by double-clicking the list. The selected name is written, then the config
        ' is reread so the registry check runs against it, and then the form closes.
        clsConfigFile.mFnWriteSkinName(lsbSkinName.SelectedItem)
        mPrLoadConfig()
        Me.Close()
    End Sub

    ''' <summary>
    ''' 取消按钮事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btmCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmCancel.Click
        ' Writes back the skin name read by the last mPrLoadConfig, so the configured skin stays
        ' as it was when the form loaded.
        clsConfigFile.mFnWriteSkinName(mObjConfigFileStruct.mPrpSkinName)
        Me.Close()
    End Sub

#End Region '控件事件

#Region "皮肤管理"

    ''' <summary>
    ''' 载入配置信息
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrLoadConfig()
        ' Reads the config file into mObjConfigFileStruct. Everything below in this method depends
        ' on this read.
        clsConfigFile.mFnReadConfig(mObjConfigFileStruct)
        '载入注册表判断
        '（必需在载入配置读取后，在写前，因为注册表的开机自启动是根据配置文件的内容，
        '而且已经读取在mObjConfigFileStruct中）
        clsChkRegKey.mPraChkKey()
        ' Records the current skin from the config just read.
        mObjConfigSkinStruct.mPrpSkinName = mObjConfigFileStruct.mPrpSkinName
    End Sub

    ''' <summary>
    ''' 将配置中原先参数设置为选中状态
    ''' </summary>
    ''' <param name="aStrSkinName"></param>
    ''' <remarks></remarks>
    Private Sub mPrSelectSkinValue(ByVal aStrSkinName As String)
        Dim lStrXName As String

        ' The list is rebuilt from disk on every call, so folders added or deleted by Save or
        ' Delete show up at once.
        lsbSkinName.Items.Clear()
        '先加载皮肤文件夹中存在的皮肤
        For Each lStrXName In FileIO.FileSystem.GetDirectories(Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER)
            ' Keeps only the last path segment, so a full folder path such as "...\Skins\Blue"
            ' becomes "Blue".
            lStrXName = FileIO.FileSystem.GetName(lStrXName)
            mObjSkinList.Add(lStrXName)
            lsbSkinName.Items.Add(lStrXName)
        Next
        ' The name must be one of the folders just listed. Otherwise IndexOf gives -1, which
        ' SetSelected rejects with an exception.
        lsbSkinName.SetSelected(lsbSkinName.Items.IndexOf(aStrSkinName), True)
    End Sub
#End Region

#Region "皮肤编辑"

#Region "窗体拖放控件处理"

    ''' <summary>
    ''' 开始拖动标签: 记下按下时在标签内的位置, lbl_MouseMove 以此计算标签的新位置
    ''' </summary>
    Private Sub lbl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only the left button starts a drag. The right button is left free for the colour context
        ' menu.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            mBlnFormDragging = True
            mObjPointClicked = e.Location
            ' sender is typed Object, so Cursor, Size, Location and PointToScreen are resolved
            ' late-bound at run time.
            sender.Cursor = Cursors.SizeAll
        End If
    End Sub

    ''' <summary>
    ''' 移动窗体前处理#1
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lbl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblValue.MouseUp, lblTitle.MouseUp, lblLockForm.MouseUp, lblClose.MouseUp
        mBlnFormDragging = False
        sender.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' 计算移动基准点
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lbl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblValue.MouseMove, lblTitle.MouseMove, lblLockForm.MouseMove, lblClose.MouseMove
        Dim lObjPoint As Point
        If mBlnFormDragging Then

            ' Turns the mouse position inside the label into screen coordinates.
            lObjPoint = sender.PointToScreen(New System.Drawing.Point(e.X, e.Y))
            ' Subtracts the form's screen left, the offsets of the nested containers gpSkinEdit,
            ' pnlSkinEdit and pnlEditSpace, the 3D border width, the grip offset and a 5-pixel
            ' margin. The result is the label's new X inside pnlEditSpace. Example: screen X 200,
            ' form Left 100, containers 10, 5 and 5, border 2, grip 3 gives 200-100-10-5-5-2-3-5 =
            ' 70.
            lObjPoint.X -= Left + gpSkinEdit.Location.X + pnlSkinEdit.Location.X + pnlEditSpace.Location.X + SystemInformation.Border3DSize.Width + mObjPointClicked.X + 5
            ' Same as for X, with the caption height also removed because the client area starts
            ' below the title bar.
            lObjPoint.Y -= Top + gpSkinEdit.Location.Y + pnlSkinEdit.Location.Y + pnlEditSpace.Location.Y + SystemInformation.CaptionHeight + SystemInformation.Border3DSize.Height + mObjPointClicked.Y + 5

            '超出处理 ---- Start
            If lObjPoint.X < 0 Then lObjPoint.X = 0
            ' Clamps the label to the panel's top and left edges.
            If lObjPoint.Y < 0 Then lObjPoint.Y = 0

            ' Keeps the label 2 pixels inside the right edge. For example, with a panel 300 wide
            ' and a label 50 wide, X is capped at 248.
            If lObjPoint.X + sender.size.Width + 2 >= pnlEditSpace.Size.Width Then
                lObjPoint.X = pnlEditSpace.Size.Width - sender.size.Width - 2
            End If
            ' The same 2-pixel limit applies at the bottom edge.
            If lObjPoint.Y + sender.size.Height + 2 >= pnlEditSpace.Size.Height Then
                lObjPoint.Y = pnlEditSpace.Size.Height - sender.size.Height - 2
            End If
            '超出处理 ---- End

            sender.Location = lObjPoint
        End If
        ' Runs on every mouse move, dragging or not, so Save becomes enabled as soon as a label's
        ' location differs from the baseline.
        mPrCheckChangeForEdit()
    End Sub

#End Region

    ''' <summary>
    ''' 编辑按钮
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btmEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmEdit.Click
        ' The transparent-colour swatch becomes clickable only once a skin is open for editing.
        pnlTransparentColor.Enabled = True
        pnlTransparentColor.Cursor = Cursors.Hand
        ' The selected skin becomes the one being edited. mPrSetEditSkin then loads its image and
        ' settings as the new baseline.
        mStrEditedSkinName = lsbSkinName.SelectedItem
        mObjConfigEditSkinStruct.mPrpSkinName = mStrEditedSkinName
        mPrSetEditSkin()
        '判断是否有更改
        mPrCheckChangeForEdit()
    End Sub

    ''' <summary>
    ''' 删除按钮事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btmDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmDelete.Click
        Dim lObjException As Exception

        '先做一个保险的判断
        If lsbSkinName.SelectedItem = mObjConfigSkinStruct.mPrpSkinName Or lsbSkinName.SelectedItem = clsCnsts.CONST_SKIN_DEFAULT_NAME Then
            MessageBox.Show(clsCnsts.CONST_MSG_DELUSINGSKIN, clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The "%P1" placeholder in the message takes the skin name. Button2 makes Cancel the
        ' default.
        If MessageBox.Show(Replace(clsCnsts.CONST_MSG_DELETE, "%P1", lsbSkinName.SelectedItem), clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then
            Exit Sub
        End If

        Try
            '先删除皮肤图片
            If FileIO.FileSystem.FileExists(Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & lsbSkinName.SelectedItem & clsCnsts.CONST_SKIN_FILE) Then
                FileIO.FileSystem.DeleteFile(Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & lsbSkinName.SelectedItem & clsCnsts.CONST_SKIN_FILE)
            End If

            '在删除皮肤文件夹
            FileIO.FileSystem.DeleteDirectory(Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & lsbSkinName.SelectedItem, FileIO.DeleteDirectoryOption.DeleteAllContents)
            ' Rebuilds the list without the deleted folder and reselects the skin in use.
            mPrSelectSkinValue(mObjConfigSkinStruct.mPrpSkinName)
        Catch lObjException
            ' On any delete failure the editor is left as it was.
            MessageBox.Show(Replace(clsCnsts.CONST_MSG_DELETE_ERROR, "%P1", lsbSkinName.SelectedItem), clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' Resets the editor, since the deleted skin may have been the one open in it.
        mPrSetSkinEditerCtls()
    End Sub

    ''' <summary>
    ''' 保存按钮事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmSave.Click
        Dim lObjException As Exception

        ' An empty name is rejected here. Characters not allowed in a folder name are already
        ' blocked in txtSkinName_KeyPress.
        If txtSkinName.Text = "" Then
            MessageBox.Show(clsCnsts.CONST_MSG_BLANK_NAME, clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            Exit Sub
        End If

        ' The skin's folder is named exactly by the text box.
        Dim lStrPath As String = Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & txtSkinName.Text
        Dim lBlnEditSkin As Boolean = False

        If MessageBox.Show(Replace(clsCnsts.CONST_MSG_SAVE_SKIN, "%P1", txtSkinName.Text), clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then
            Exit Sub
        End If

        ' A new name creates the folder. An existing one needs a second confirmation before it is
        ' overwritten.
        If Not FileIO.FileSystem.DirectoryExists(lStrPath) Then
            FileIO.FileSystem.CreateDirectory(lStrPath)
        Else
            If MessageBox.Show(Replace(clsCnsts.CONST_MSG_SAVE_SKIN_OVER, "%P1", txtSkinName.Text), clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then
                Exit Sub
            End If
            ' An existing folder keeps its skin.png unless another image was loaded; the settings
            ' are rewritten.
            lBlnEditSkin = True 'True为修改图片，False为新增皮肤
        End If

        ' Captures the on-screen state into the baseline struct, which is what mFnWriteSkinConfig
        ' writes below.
        With mObjConfigEditSkinStruct
            .mPrpSkinName = txtSkinName.Text
            .mPrpCloseBtmColor = lblClose.ForeColor
            .mPrpCloseBtmLocation = lblClose.Location
            .mPrpLockBtmColor = lblLockForm.ForeColor
            .mPrpLockBtmLocation = lblLockForm.Location
            .mPrpNumColor = lblValue.ForeColor
            .mPrpNumLocation = lblValue.Location
            .mPrpTitleColor = lblTitle.ForeColor
            .mPrpTitleLocation = lblTitle.Location
            .mPrpTransparentColor = pnlTransparentColor.BackColor
        End With

        Try
            ' StrComp with CompareMethod.Text ignores case. When re-saving a skin with its own
            ' image, the source and target paths match and no copy is made, because a file cannot
            ' be copied onto itself. Example: editing "Blue" and saving as "Blue" without loading
            ' a new image skips the copy.
            If Not lBlnEditSkin Or StrComp(mStrBackGroundImgPath, lStrPath & clsCnsts.CONST_SKIN_FILE, CompareMethod.Text) <> 0 Then
                ' A new skin, or one saved over with another image, gets the background image,
                ' overwriting any skin.png already there.
                FileIO.FileSystem.CopyFile(mStrBackGroundImgPath, lStrPath & clsCnsts.CONST_SKIN_FILE, True)
            End If
        Catch lObjException
            ' If the copy fails, the settings are not written.
            MessageBox.Show(Replace(clsCnsts.CONST_MSG_SAVE_SKIN_ERROR, "%P1", txtSkinName.Text), clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ' After this write the baseline equals the controls, so the following
        ' mPrCheckChangeForEdit disables Save.
        clsConfigFile.mFnWriteSkinConfig(mObjConfigEditSkinStruct)
        '禁用按钮
        mPrCheckChangeForEdit()

        ' The saved skin must be selected before mPrSetEditSkin, which builds its paths from
        ' lsbSkinName.SelectedItem and reloads the skin from disk.
        mPrSelectSkinValue(txtSkinName.Text)
        mPrSetEditSkin()
    End Sub

    Private Sub txtSkinName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSkinName.TextChanged
        '禁用按钮
        mPrCheckChangeForEdit()
    End Sub

    Private Sub txtSkinName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSkinName.KeyPress
        ' The typed character is tested as a one-character string. On a match a balloon tip shows
        ' for 2000 ms, and the key is swallowed by replacing it with a null character.
        If Regex.IsMatch(e.KeyChar, clsCnsts.CONST_REGEX_FLORDER_NAME) Then
            Dim lObjToolTip As New ToolTip
            lObjToolTip.IsBalloon = True
            lObjToolTip.ShowAlways = True
            lObjToolTip.Show(clsCnsts.CONST_MSG_SKIN_NAME_ERROR, sender, 2000)

            e.KeyChar = vbNullChar
        End If
    End Sub

    ''' <summary>
    ''' 设置字体颜色
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lbl_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblValue.DoubleClick, lblTitle.DoubleClick, lblLockForm.DoubleClick, lblClose.DoubleClick

        ' Opens the colour dialog seeded with the label's colour. Cancelling keeps the old colour.
        sender.ForeColor = mFnSetColor(sender.ForeColor)
    End Sub

    Private Sub SetColor_ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetColor_ToolStripMenuItem.Click
        ' SourceControl is the label the context menu was opened on.
        ctlColorContextMenu.SourceControl.ForeColor = mFnSetColor(ctlColorContextMenu.SourceControl.ForeColor)
    End Sub

    ''' <summary>
    ''' 签定透明颜色
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub pnlEditSpace_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlEditSpace.DoubleClick, SelectTransparentColor_ToolStripMenuItem.Click, pnlTransparentColor.Click
        ' Entering pick mode saves the current swatch colour for undo and locks the rest of the
        ' form. The cursor is loaded from a file under the startup path.
        If Not mBlnGetTransparentColor Then
            mBlnGetTransparentColor = True
            mObjTransparentColor = pnlTransparentColor.BackColor
            mPrDiasabledAllCtls()
            pnlEditSpace.Cursor = New Cursor(Application.StartupPath & clsCnsts.CONST_MOUSE_CURSOR)
        End If
    End Sub

    Private Sub pnlEditSpace_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlEditSpace.MouseMove
        ' pnlEditSpace is sized to the bitmap, so the mouse coordinates address its pixels
        ' directly, and the swatch follows the hovered pixel.
        If mBlnGetTransparentColor Then pnlTransparentColor.BackColor = mObjBmp.GetPixel(e.X, e.Y)
    End Sub

    Private Sub btmLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmLoad.Click
        Dim lObjOpenFileDialog As New OpenFileDialog
        With lObjOpenFileDialog
            .Filter = clsCnsts.CONST_IMAGE_FILE_TYPE
            .AddExtension = True
            .Title = clsCnsts.CONST_BROWSE
            .Multiselect = False
            .InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim lObjImage As Image
                ' The chosen path becomes the image Save will copy, and the struct's name is set
                ' to the list's selection.
                mStrBackGroundImgPath = .FileName
                mObjConfigEditSkinStruct.mPrpSkinName = lsbSkinName.SelectedItem
                Try
                    lObjImage = Image.FromFile(.FileName)
                Catch lObjException As Exception
                    MessageBox.Show(clsCnsts.CONST_MSG_LOAD_IMAGE_ERROR, clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End Try
                ' Image.FromFile holds its file open until disposed, so the pixels are copied into
                ' a new Bitmap and the original is released. This leaves the file free to be
                ' copied over or deleted. The previous copy is released first.
                If Not IsNothing(mObjBmp) Then mObjBmp.Dispose()
                mObjBmp = New Bitmap(lObjImage)
                lObjImage.Dispose()

                pnlEditSpace.BackgroundImage = mObjBmp
                ' The panel takes the image's size, so all label clamping and pixel sampling
                ' happen in image coordinates.
                pnlEditSpace.Size = pnlEditSpace.BackgroundImage.Size
                lblClose.ForeColor = Color.Black
                ' Each label is centred. "/" gives Doubles that are converted to Integer. For
                ' example, a 200×100 panel and a 40×20 label give (80, 40).
                lblClose.Location = New Point(pnlEditSpace.Size.Width / 2 - lblClose.Size.Width / 2, pnlEditSpace.Size.Height / 2 - lblClose.Size.Height / 2)
                lblLockForm.ForeColor = Color.Black
                lblLockForm.Location = New Point(pnlEditSpace.Size.Width / 2 - lblLockForm.Size.Width / 2, pnlEditSpace.Size.Height / 2 - lblLockForm.Size.Height / 2)
                lblTitle.ForeColor = Color.Black
                lblTitle.Location = New Point(pnlEditSpace.Size.Width / 2 - lblTitle.Size.Width / 2, pnlEditSpace.Size.Height / 2 - lblTitle.Size.Height / 2)
                lblValue.ForeColor = Color.Black
                lblValue.Location = New Point(pnlEditSpace.Size.Width / 2 - lblValue.Size.Width / 2, pnlEditSpace.Size.Height / 2 - lblValue.Size.Height / 2)
                ' A fresh image starts with black labels and a black transparent colour. The name
                ' is cleared, so a new skin name must be typed before saving.
                pnlTransparentColor.BackColor = Color.Black
                txtSkinName.Text = ""
                txtSkinName.Enabled = True
                pnlEditSpace.Visible = True
            End If
        End With

    End Sub

    Private Sub pnlEditSpace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlEditSpace.Click
        ' In pick mode a right-click restores the colour held before it. Any click ends pick mode,
        ' and a left click keeps the colour last hovered.
        If mBlnGetTransparentColor And DirectCast(e, MouseEventArgs).Button = Windows.Forms.MouseButtons.Right Then
            pnlTransparentColor.BackColor = mObjTransparentColor
        End If
        If mBlnGetTransparentColor Then
            mBlnGetTransparentColor = False
            mPrEnabledAllCtls()
            ' Disposes the cursor created from file when pick mode began, before switching back to
            ' the default cursor.
            pnlEditSpace.Cursor.Dispose()
            pnlEditSpace.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub lblCancelSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCancelSelect.Click
        ' Restores the pre-pick colour, then reuses pnlEditSpace_Click to leave pick mode.
        pnlTransparentColor.BackColor = mObjTransparentColor
        Call pnlEditSpace_Click(sender, e)
    End Sub

#Region "模块方法"

#Region "皮肤编辑器方法"

    ''' <summary>
    ''' 设置皮肤编辑器控件
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrSetSkinEditerCtls()
        ' Returns the editor to idle: panel hidden, Save and the name box disabled, pick mode off,
        ' and the swatch not clickable.
        btmSave.Enabled = False
        txtSkinName.Enabled = False
        gpSkinEdit.Enabled = True
        pnlEditSpace.Visible = False
        pnlTransparentColor.Enabled = False
        pnlTransparentColor.Cursor = Cursors.Default
        mBlnGetTransparentColor = False
        pnlEditSpace.Cursor = Cursors.Default
        ' The value label shows sample text with the current time in the configured format, so a
        ' skin can be previewed with a realistic value.
        lblValue.Text = clsCnsts.CONST_NOW_VALUE.Replace("%P1", DateTime.Now.ToString(clsCnsts.CONST_NOW_FORMAT))
        txtSkinName.Text = ""

    End Sub

    ''' <summary>
    ''' 设置编辑皮肤
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrSetEditSkin()
        Dim lObjException As Exception

        ' A skin's image is always the fixed file name inside its folder.
        mStrBackGroundImgPath = Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & lsbSkinName.SelectedItem & clsCnsts.CONST_SKIN_FILE
        mObjConfigEditSkinStruct.mPrpSkinName = lsbSkinName.SelectedItem

        Dim lObjImage As Image
        Try
            ' Backslashes are turned into the platform's separator character before loading.
            lObjImage = Image.FromFile(mStrBackGroundImgPath.Replace("\", IO.Path.DirectorySeparatorChar))
        Catch lObjException
            MessageBox.Show(Replace(clsCnsts.CONST_MSG_USE_SKIN_ERROR, "%P1", lsbSkinName.SelectedItem), clsCnsts.CONST_MSG_MSG, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' If the image cannot be loaded, the editor is reset to idle and the settings are not
            ' read.
            mPrSetSkinEditerCtls()
            Exit Sub
        End Try

        If Not IsNothing(mObjBmp) Then mObjBmp.Dispose()
        mObjBmp = New Bitmap(lObjImage)
        lObjImage.Dispose()

        pnlEditSpace.BackgroundImage = mObjBmp
        pnlEditSpace.Size = pnlEditSpace.BackgroundImage.Size
        ' Reads the saved settings for this skin name into the struct. They become both the
        ' control values and the change-detection baseline.
        clsConfigFile.mFnReadSkinConfig(mObjConfigEditSkinStruct)
        With mObjConfigEditSkinStruct
            lblClose.ForeColor = .mPrpCloseBtmColor
            lblClose.Location = .mPrpCloseBtmLocation
            lblLockForm.ForeColor = .mPrpLockBtmColor
            lblLockForm.Location = .mPrpLockBtmLocation
            lblTitle.ForeColor = .mPrpTitleColor
            lblTitle.Location = .mPrpTitleLocation
            lblValue.ForeColor = .mPrpNumColor
            lblValue.Location = .mPrpNumLocation
            pnlTransparentColor.BackColor = .mPrpTransparentColor
        End With

        ' The name box is set to the stored name, so the name comparison in mPrCheckChangeForEdit
        ' starts out equal.
        txtSkinName.Text = mObjConfigEditSkinStruct.mPrpSkinName

        txtSkinName.Enabled = True
        pnlEditSpace.Visible = True
    End Sub

    Private Sub mPrCheckChangeForEdit()

        ' A hidden panel means no skin is open, so there is nothing to save.
        If Not pnlEditSpace.Visible Then
            btmSave.Enabled = False
            Exit Sub
        End If

        With mObjConfigEditSkinStruct
            ' Save is enabled if any single field differs from the baseline; the first difference
            ' found decides. Only when every field matches is Save disabled.
            If lblClose.ForeColor <> .mPrpCloseBtmColor Then
                btmSave.Enabled = True
            ElseIf lblClose.Location <> .mPrpCloseBtmLocation Then
                btmSave.Enabled = True
            ElseIf lblLockForm.ForeColor <> .mPrpLockBtmColor Then
                btmSave.Enabled = True
            ElseIf lblLockForm.Location <> .mPrpLockBtmLocation Then
                btmSave.Enabled = True
            ElseIf lblTitle.ForeColor <> .mPrpTitleColor Then
                btmSave.Enabled = True
            ElseIf lblTitle.Location <> .mPrpTitleLocation Then
                btmSave.Enabled = True
            ElseIf lblValue.ForeColor <> .mPrpNumColor Then
                btmSave.Enabled = True
            ElseIf lblValue.Location <> .mPrpNumLocation Then
                btmSave.Enabled = True
            ElseIf pnlTransparentColor.BackColor <> .mPrpTransparentColor Then
                btmSave.Enabled = True
            ElseIf txtSkinName.Text <> .mPrpSkinName Then
                btmSave.Enabled = True
            Else
                btmSave.Enabled = False
            End If
        End With
    End Sub

#End Region '皮肤编辑器方法

#Region "禁用所有按钮,设置各模块中控件可用性"

    ''' <summary>
    ''' 禁用所有按钮
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mPrDiasabledAllCtls()
        ' In pick mode only lblCancelSelect and the panel stay usable. The labels are hidden so
        ' mouse moves over the whole image reach pnlEditSpace.
        lblCancelSelect.Visible = True
        lsbSkinName.Enabled = False
        btmCancel.Enabled = False
        btmOK.Enabled = False
        btmEdit.Enabled = False
        btmDelete.Enabled = False
        btmLoad.Enabled = False
        btmSave.Enabled = False
        txtSkinName.Enabled = False
        lblClose.Visible = False
        lblTitle.Visible = False
        lblValue.Visible = False
        lblLockForm.Visible = False
        pnlTransparentColor.Enabled = False
        ' Removing the context menu lets a right-click end picking and restore the colour instead
        ' of opening the menu.
        pnlEditSpace.ContextMenuStrip = Nothing
        ctlToolTip.Active = False

    End Sub

    Private Sub mPrEnabledAllCtls()
        lblCancelSelect.Visible = False
        lsbSkinName.Enabled = True
        btmCancel.Enabled = True
        btmOK.Enabled = True
        btmEdit.Enabled = True
        btmDelete.Enabled = True
        btmLoad.Enabled = True
        btmSave.Enabled = True
        txtSkinName.Enabled = True
        lblClose.Visible = True
        lblTitle.Visible = True
        lblValue.Visible = True
        lblLockForm.Visible = True
        pnlTransparentColor.Enabled = True
        pnlEditSpace.ContextMenuStrip = ctlTransparentColorContextMenu
        ctlToolTip.Active = True
        ' The blanket enabling above turned Save on, so it is recomputed here from the actual
        ' changes.
        mPrCheckChangeForEdit()
    End Sub

#End Region '禁用所有按钮,设置各模块中控件可用性

#End Region '模块方法

#End Region '皮肤编辑

#Region "辅助功能"

    ''' <summary>
    ''' Shows a full colour dialog seeded with the given colour. It returns the chosen colour on OK
    ''' and the given colour otherwise.
    ''' </summary>
    Private Function mFnSetColor(ByVal aObjColor As Color) As Color
        Dim lObjColorDialog As New ColorDialog
        With lObjColorDialog
            .AllowFullOpen = True
            .AnyColor = True
            ' 设置为默认颜色
            .Color = aObjColor
            ' 显示“设置颜色”高级窗体
            .FullOpen = True
            Dim lObjDialogResult As System.Windows.Forms.DialogResult = .ShowDialog()
            If lObjDialogResult = System.Windows.Forms.DialogResult.OK Then
                ' 设置为选择颜色
                Return .Color
            Else
                Return aObjColor
            End If
        End With
    End Function

#End Region '辅助功能

#End Region '窗体变量

End Class
