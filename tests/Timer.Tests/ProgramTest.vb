Imports System.IO
Imports System.Reflection

''' <summary>
''' Base of every test: starts from no config.ini, plan files, extra skins or Run value beside the
''' program (the test output folder), and afterwards disposes the forms that My.Forms made.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Dir As String = Application.StartupPath

    Protected Sub New()
        For Each lStrFile In Directory.GetFiles(Dir, "*.timer").Concat({Dir & "/config.ini"})
            File.Delete(lStrFile)
        Next
        For Each lStrSkin In Directory.GetDirectories(Dir & "/Skin").Where(Function(s) Path.GetFileName(s) <> "Default")
            Directory.Delete(lStrSkin, True)
        Next
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey(clsCnsts.CONST_RUN_AT_STARTUP_KEY, True).DeleteValue("Timer", False)
        AddHandler mObjGuard.Tick, Sub() CloseForgottenDialogs()
        mObjGuard.Start()
    End Sub

    ''' <summary>
    ''' A dialog that no Answering answers would block the test: it is closed after 5 seconds, and
    ''' the test fails in Dispose.
    ''' </summary>
    Private ReadOnly mObjGuard As New System.Windows.Forms.Timer With {.Interval = 500}
    Private ReadOnly mObjDialogsSeen As New Dictionary(Of Form, Date)
    Private ReadOnly mObjUnanswered As New List(Of String)

    Private Sub CloseForgottenDialogs()
        For Each lObjForm In Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.IsDisposed AndAlso f.Modal AndAlso f.Visible).ToList()
            If Not mObjDialogsSeen.ContainsKey(lObjForm) Then mObjDialogsSeen(lObjForm) = Now
            If Now - mObjDialogsSeen(lObjForm) > TimeSpan.FromSeconds(5) Then
                mObjUnanswered.Add(lObjForm.Text)
                lObjForm.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Friend ReadOnly Property Forms As Global.Timer.My.MyProject.MyForms
        Get
            Return Global.Timer.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The main window as the program opens it.</summary>
    Protected Function StartMain() As frmTimer
        Dim lObjMain = Forms.frmTimer
        lObjMain.Show()
        Pump(300)
        Return lObjMain
    End Function

    ''' <summary>Runs the message loop of this thread for aIntMs milliseconds.</summary>
    Protected Shared Sub Pump(ByVal aIntMs As Integer)
        Dim lObjEnd As Date = Now.AddMilliseconds(aIntMs)
        Do While Now < lObjEnd
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Pumps until aFnDone holds, at most 10 seconds.</summary>
    Protected Shared Sub PumpUntil(ByVal aFnDone As Func(Of Boolean))
        Dim lObjEnd As Date = Now.AddSeconds(10)
        Do Until aFnDone() OrElse Now > lObjEnd
            Pump(20)
        Loop
    End Sub

    Protected Shared Function Field(ByVal aObj As Object, ByVal aStrName As String) As Object
        Return aObj.GetType().GetField(aStrName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(aObj)
    End Function

    ''' <summary>Calls a method that the control does not make public, e.g. OnClick or WndProc.</summary>
    Protected Shared Sub Invoke(ByVal aObj As Object, ByVal aStrName As String, ParamArray aObjArgs() As Object)
        aObj.GetType().GetMethod(aStrName, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(aObj, aObjArgs)
    End Sub

    Protected Shared Function Mouse(ByVal aIntX As Integer, ByVal aIntY As Integer, Optional ByVal aEnmButton As MouseButtons = MouseButtons.Left) As MouseEventArgs
        Return New MouseEventArgs(aEnmButton, 1, aIntX, aIntY, 0)
    End Function

    ''' <summary>
    ''' Records the clips that a clsPlaySound plays, in order, by the location its SoundPlayer is
    ''' given before each PlaySync.
    ''' </summary>
    Protected Shared Function Clips(ByVal aObjSound As clsPlaySound) As List(Of String)
        Dim lObjClips As New List(Of String)
        AddHandler DirectCast(Field(aObjSound, "mObjSound"), Media.SoundPlayer).SoundLocationChanged,
            Sub(sender, e)
                SyncLock lObjClips
                    lObjClips.Add(Path.GetFileNameWithoutExtension(DirectCast(sender, Media.SoundPlayer).SoundLocation.Replace("\", "/")))
                End SyncLock
            End Sub
        Return lObjClips
    End Function

    ''' <summary>Waits until none of the three announcement threads runs.</summary>
    Protected Shared Sub WaitSilent(ByVal aObjSound As clsPlaySound)
        PumpUntil(Function() aObjSound.mPrpLeftTimeThreadStatus <> Threading.ThreadState.Running AndAlso
                             aObjSound.mPrpNowTimeThreadStatus <> Threading.ThreadState.Running AndAlso
                             aObjSound.mPrpNowTimeWithYearThreadStatus <> Threading.ThreadState.Running)
        Pump(50)
    End Sub

    ''' <summary>
    ''' Answers the modal dialogs opened while aAct runs: aAnswer gets each one (a MessageBox, a
    ''' common dialog or one of the program's own) and must close it, e.g. by setting
    ''' DialogResult. Returns "caption|message" of each MessageBox seen.
    ''' </summary>
    Protected Shared Function Answering(ByVal aAnswer As Action(Of Form), ByVal aAct As Action) As List(Of String)
        Dim lObjSeen As New List(Of String)
        Dim lObjHandled As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim lObjShown As New HashSet(Of Form)
        Using lObjTimer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler lObjTimer.Tick,
                Sub()
                    ' A dialog is answered on the tick after the one that first sees it, once it
                    ' has finished showing.
                    For Each lObjForm In Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.IsDisposed AndAlso f.Modal AndAlso f.Visible AndAlso Not lObjHandled.Contains(f)).ToList()
                        If lObjShown.Add(lObjForm) Then Continue For
                        lObjHandled.Add(lObjForm)
                        If lObjForm.GetType().Name = "MessageBoxForm" Then lObjSeen.Add(lObjForm.Text & "|" & CStr(Field(lObjForm, "msgbox_text")))
                        aAnswer(lObjForm)
                    Next
                End Sub
            lObjTimer.Start()
            aAct()
        End Using
        Return lObjSeen
    End Function

    ''' <summary>The CommonDialog (file or colour dialog) that a dialog form shows.</summary>
    Protected Shared Function CommonDialogOf(ByVal aObjForm As Form) As CommonDialog
        Return TryCast(aObjForm.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(aObjForm), CommonDialog)
    End Function

    ''' <summary>An answer that types aStrFile into a file dialog and presses Open or Save.</summary>
    Protected Shared Function ChooseFile(ByVal aStrFile As String) As Action(Of Form)
        Return Sub(f)
                   If TypeOf CommonDialogOf(f) IsNot FileDialog Then Exit Sub
                   f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = aStrFile
                   f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    Protected Shared Function Ini(ByVal aStrFile As String) As String
        Return File.ReadAllText(aStrFile)
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each lObjForm In Application.OpenForms.Cast(Of Form).ToList()
            lObjForm.Dispose()
        Next
        Forms.frmTimer = Nothing
        Forms.frmFloatScr = Nothing
        Forms.frmSetting = Nothing
        Forms.frmSkinSetting = Nothing
        Forms.dalgAbout = Nothing
        mObjGuard.Dispose()
        Assert.Empty(mObjUnanswered)
    End Sub
End Class
