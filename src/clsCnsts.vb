''' <summary>
''' Collects the program's shared constants: captions, file dialog filters, registry names, section
''' and key names for the config, skin and default save files, message texts and relative file
''' paths. Each path starts with a backslash so it can be appended to a folder such as
''' Application.StartupPath, as clsChkRegKey does with CONST_CONFIG_FILE. Messages containing %P1 to
''' %P4 are templates for values filled in at use.
''' </summary>
Public Class clsCnsts
    Public Const CONFIGGING_STATUS As Boolean = False
    Public Const CONST_PROGRAM_NAME As String = "倒计时器"
    Public Const CONST_SAVE_AS As String = "方案另存为"
    Public Const CONST_OPEN_AS As String = "打开方案"
    Public Const CONST_BROWSE As String = "浏览"
    ''' <summary>
    ''' Both captions mark P as their access key with &amp;.
    ''' </summary>
    Public Const CONST_PAUSE As String = "暂停(&P)"
    Public Const CONST_RESTART As String = "恢复(&P)"
    Public Const CONST_LOCK As String = "锁定窗口"
    Public Const CONST_UNLOCK As String = "解除锁定"
    Public Const CONST_CLOSE As String = "关闭窗口"
    Public Const CONST_CLICK_SOUND As String = "点击报时"
    Public Const CONST_OPEN_FFORM As String = "打开浮动窗"
    Public Const CONST_CLOSE_FFORM As String = "关闭浮动窗"
    Public Const CONST_DISPLAY_PROGRAM As String = "显示主程序"
    Public Const CONST_HIDE_PROGRAM As String = "隐藏主程序"
    Public Const CONST_NEW_SKIN As String = "新建皮肤"

    Public Const CONST_INTERVAL As Integer = 250

    ''' <summary>
    ''' Filters follow the FileDialog description|pattern form; the music filter holds three such
    ''' pairs.
    ''' </summary>
    Public Const CONST_FILE_TYPE As String = "Timer 文件(*.timer)|*.timer"
    Public Const CONST_IMAGE_FILE_TYPE As String = "png 文件(*.png)|*.png"
    Public Const CONST_MUSIC_FILE_TYPE As String = "Mp3 文件(*.mp3)|*.mp3|Wave 文件(*.wav)|*.wav|Midi 文件(*.mid)|*.mid"

    ''' <summary>
    ''' Key path opened under HKEY_CURRENT_USER by clsChkRegKey; the value named Timer holds the
    ''' executable path.
    ''' </summary>
    Public Const CONST_RUN_AT_STARTUP_KEY As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Public Const CONST_RUN_AT_STARTUP_SUB_KEY As String = "Timer"

    ''' <summary>
    ''' %P1 to %P4 mark days, hours, minutes and seconds, in that order.
    ''' </summary>
    Public Const CONST_TIME_VALUE As String = "剩余时间:%P1天%P2小时%P3分%P4秒"
    Public Const CONST_NOW_VALUE As String = "现在时间:%P1"
    ''' <summary>
    ''' Custom .NET format with a four-digit year and 24-hour hours.
    ''' </summary>
    Public Const CONST_NOW_FORMAT As String = "yyyy-MM-dd HH:mm:ss"
    Public Const CONST_ZERO_PCNT As String = "00.00%"
    Public Const CONST_NORMAL_PCNT As String = "------"

    ''' <summary>
    ''' Flags are saved as the strings 1 and 0; CONST_ZERO_VALUE has the same text but is the filler
    ''' mPrCalDisplayDateTime returns for each part once time is up.
    ''' </summary>
    Public Const CONST_TRUE_VALUE As String = "1"
    Public Const CONST_FALSE_VALUE As String = "0"
    Public Const CONST_ZERO_VALUE As String = "0"
    Public Const CONST_UNCHECKED_VALUE As String = "○"
    Public Const CONST_CHECKED_VALUE As String = "－"
    ''' <summary>
    ''' Comma-separated defaults: two numbers for a location, four for a color.
    ''' </summary>
    Public Const CONST_LOCATION_DEFAULT_VALUE As String = "0,0"
    Public Const CONST_COLOR_DEFAULT_VALUE As String = "255,255,255,255"

    ' 文件名称正则表达式
    Public Const CONST_REGEX_FLORDER_NAME As String = "[\/:?*|<>\\""]"

    ' 计时器默认存储信息
    Public Const CONST_MOUSE_CURSOR As String = "\Mouse.mou"
    ''' <summary>
    ''' Section and keys under which a countdown's project name, start, stop and span are saved, one
    ''' key per clsCalDateTime value; the default project name also initializes mObjPjName there.
    ''' </summary>
    Public Const CONST_DEFAULT_FILE As String = "\default.timer"
    Public Const CONST_DEFAULT_SAVE_INFO As String = "DefaultSaveInfo"
    Public Const CONST_DEFAULT_SAVE_INFO_PJ_NAME As String = "PjName"
    Public Const CONST_DEFAULT_SAVE_INFO_STARTDATETIME As String = "StartDateTime"
    Public Const CONST_DEFAULT_SAVE_INFO_STOPDATETIME As String = "StopDateTime"
    Public Const CONST_DEFAULT_SAVE_INFO_TERM As String = "Term"
    Public Const CONST_DEFAULT_SAVE_INFO_DEFAULT_PJ_NAME As String = "默认"

    ' 配置文件默认存储信息
    Public Const CONST_CONFIG_FILE As String = "\config.ini"
    ''' <summary>
    ''' Section ConfigInfo in config.ini; clsChkRegKey writes SystemLoad here as 1 or 0.
    ''' </summary>
    Public Const CONST_CONFIG_INFO As String = "ConfigInfo"
    Public Const CONST_CONFIG_SYSTEMLOAD As String = "SystemLoad"
    Public Const CONST_CONFIG_RUNLAST As String = "RunLast"
    Public Const CONST_CONFIG_LOADMIN As String = "LoadMin"
    Public Const CONST_CONFIG_ONCLOCK As String = "OnClock"
    Public Const CONST_CONFIG_ONCLOCKWITHYEAR As String = "OnClockWithYear"
    Public Const CONST_CONFIG_CLOSEMIN As String = "CloseMin"
    Public Const CONST_CONFIG_FFORM_ON As String = "FFormOn"
    Public Const CONST_CONFIG_SKIN_NAME As String = "SkinName"
    Public Const CONST_CONFIG_SOUNDFILE As String = "SoundFilePath"
    ''' <summary>
    ''' Same relative path as SOUND_FILE_MUSIC.
    ''' </summary>
    Public Const CONST_CONFIG_MUSIC_FILE As String = "\Sound\music.wav"

    ' 提示信息
    Public Const CONST_MSG_MSG As String = "提示"
    ''' <summary>
    ''' Shown by mFnIsOutTime, titled with CONST_MSG_MSG, once the stop moment is reached.
    ''' </summary>
    Public Const CONST_MSG_TIMEOUT As String = "时间已到！"
    Public Const CONST_MSG_ERROR As String = "输入值过大！"
    Public Const CONST_MSG_HERE As String = "我在这儿..."
    ''' <summary>
    ''' In this and the other skin messages, %P1 marks the skin name.
    ''' </summary>
    Public Const CONST_MSG_DELETE As String = "是否确认删除 %P1 皮肤？"
    Public Const CONST_MSG_DELUSINGSKIN As String = "无法删除默认或正在使用的皮肤！"
    Public Const CONST_MSG_DELETE_ERROR As String = "删除 %P1 皮肤时出现异常，可能某些文件正在被使用，请检查！"
    Public Const CONST_MSG_SAVE_SKIN As String = "是否确认保存 %P1 皮肤？"
    Public Const CONST_MSG_SAVE_SKIN_OVER As String = " %P1 皮肤已存在，是否覆盖？"
    Public Const CONST_MSG_SAVE_SKIN_ERROR As String = "保存 %P1 皮肤时出现异常，可能源图片文件已经不存在，请检查！"
    Public Const CONST_MSG_USE_SKIN_ERROR As String = "加载 %P1 皮肤时出现异常，可能源图片文件已经不存在，请检查！"
    Public Const CONST_MSG_BLANK_NAME As String = "请输入名称！"
    Public Const CONST_MSG_LOAD_IMAGE_ERROR As String = "导入图片文件出错！"
    ''' <summary>
    ''' vbCr puts the list of forbidden characters on a new line; the doubled quote inside the
    ''' literal is one quote character.
    ''' </summary>
    Public Const CONST_MSG_SKIN_NAME_ERROR As String = "名称中不能包含" & vbCr & "/\<>:*?|""" & ""

    ' 声音文件
    Public Const SOUND_FILE_MUSIC As String = "\Sound\music.wav"
    Public Const SOUND_FILE_YEAR As String = "\Sound\Year.wav"
    Public Const SOUND_FILE_MONTH As String = "\Sound\Month.wav"
    Public Const SOUND_FILE_DATE As String = "\Sound\Date.wav"
    Public Const SOUND_FILE_DAY As String = "\Sound\Day.wav"
    Public Const SOUND_FILE_HOUR As String = "\Sound\Hour.wav"
    Public Const SOUND_FILE_MIN As String = "\Sound\Min.wav"
    Public Const SOUND_FILE_SEC As String = "\Sound\Sec.wav"
    Public Const SOUND_FILE_LEFTTIME As String = "\Sound\LeftTime.wav"
    Public Const SOUND_FILE_NOW As String = "\Sound\Now.wav"
    Public Const SOUND_FILE_OCLOCK As String = "\Sound\Oclock.wav"
    Public Const SOUND_FILE_JUST As String = "\Sound\Just.wav"
    Public Const SOUND_FILE_10000 As String = "\Sound\10000.wav"
    Public Const SOUND_FILE_1000 As String = "\Sound\1000.wav"
    Public Const SOUND_FILE_100 As String = "\Sound\100.wav"
    Public Const SOUND_FILE_10 As String = "\Sound\10.wav"
    Public Const SOUND_FILE_0 As String = "\Sound\0.wav"
    Public Const SOUND_FILE_1 As String = "\Sound\1.wav"
    Public Const SOUND_FILE_2 As String = "\Sound\2.wav"
    Public Const SOUND_FILE_3 As String = "\Sound\3.wav"
    Public Const SOUND_FILE_4 As String = "\Sound\4.wav"
    Public Const SOUND_FILE_5 As String = "\Sound\5.wav"
    Public Const SOUND_FILE_6 As String = "\Sound\6.wav"
    Public Const SOUND_FILE_7 As String = "\Sound\7.wav"
    Public Const SOUND_FILE_8 As String = "\Sound\8.wav"
    Public Const SOUND_FILE_9 As String = "\Sound\9.wav"

    ' 皮肤文件
    Public Const CONST_SKIN_FLORDER As String = "\Skin\"
    Public Const CONST_SKIN_FILE As String = "\skin.png"
    Public Const CONST_SKIN_CONFIG_FILE As String = "\skin.ini"
    Public Const CONST_SKIN_CONFIG_INFO As String = "SkinInfo"
    Public Const CONST_SKIN_CONFIG_TITLE_COLOR As String = "TitleColor"
    Public Const CONST_SKIN_CONFIG_LOCKBTM_COLOR As String = "LockBtmColor"
    Public Const CONST_SKIN_CONFIG_CLOSEBTM_COLOR As String = "CloseBtmColor"
    Public Const CONST_SKIN_CONFIG_NUM_COLOR As String = "NumberColor"
    Public Const CONST_SKIN_CONFIG_TRANSPARENT_COLOR As String = "TransparentColor"
    Public Const CONST_SKIN_CONFIG_TITLE_LOCATION As String = "TitleLocation"
    Public Const CONST_SKIN_CONFIG_LOCKBTM_LOCATION As String = "LockBtmLocation"
    Public Const CONST_SKIN_CONFIG_CLOSEBTM_LOCATION As String = "CloseBtmLocation"
    Public Const CONST_SKIN_CONFIG_NUM_LOCATION As String = "NumberLocation"
    ''' <summary>
    ''' Name of the default skin; CONST_MSG_DELUSINGSKIN says the default or active skin cannot be
    ''' deleted.
    ''' </summary>
    Public Const CONST_SKIN_DEFAULT_NAME As String = "Default"

    ' 浮动窗配置
    Public Const CONST_CONFIG_FFORM_INFO As String = "FloatFormInfo"
    Public Const CONST_CONFIG_FFORM_LOCATIN As String = "FloatFormLocation"
    Public Const CONST_CONFIG_FFORM_LOCK As String = "FloatFormLock"
End Class
