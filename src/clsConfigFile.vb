''' <summary>
''' Saves and loads the program's settings as text values in INI-style files through the Windows
''' private-profile API, each value under a section and key. Three groups of data pass through it.
''' The first is a project record (name, start and stop times, term), kept in a file the caller
''' names or in the default file beside the executable. The second is the general options and the
''' float-form position, kept in the main config file. The third is the colours and positions of a
''' skin, kept in a file inside the folder of the skin named on the object. Writers turn values into
''' text: booleans become the true/false constants, points become "X,Y" and colours become
''' "A,R,G,B". Readers parse that same text back from a null-filled buffer, keeping only the text
''' before the first null, and set the caller's object one field at a time, so a failure partway can
''' leave it partly updated.
''' </summary>
Public Class clsConfigFile
    ''' <summary>
    ''' Thin wrapper that nothing guards with a handler: the result is the API's own return value,
    ''' nonzero when the write succeeded.
    ''' </summary>
    Public Shared Function mFnWriteValue(ByVal aStrApplicationName As String, ByVal aStrKeyName As String, ByVal aStrString As String, ByVal aStrFileName As String) As Integer
        Return WritePrivateProfileString(aStrApplicationName, aStrKeyName, aStrString, aStrFileName)
    End Function

    ''' <summary>
    ''' Thin wrapper that passes the caller's buffer straight to the API, so aStrReturnedString must
    ''' already hold aIntSize characters. The result is the count of characters copied, not counting
    ''' the terminating null, and cutting the text at the first null is left to the caller.
    ''' </summary>
    Public Shared Function mFnReadValue(ByVal aStrApplicationName As String, ByVal aStrKeyName As String, ByVal aStrDefault As String, ByRef aStrReturnedString As String, ByVal aIntSize As Integer, ByVal aStrFileName As String) As Integer
        Return GetPrivateProfileString(aStrApplicationName, aStrKeyName, aStrDefault, aStrReturnedString, aIntSize, aStrFileName)
    End Function

    '保存到默认文件
    Public Shared Sub mPrSaveToDefaultFile(ByVal aObjDateTime As clsCalDateTime)
        ' The project name saved is the one carried by the object itself, and the path is the
        ' startup folder joined directly to the default-file constant. The Boolean from
        ' mFnSaveAsPj is discarded, so a failed save is not reported to the caller.
        mFnSaveAsPj(aObjDateTime.mPrpPjName, aObjDateTime, Application.StartupPath & clsCnsts.CONST_DEFAULT_FILE)
    End Sub

    ''' <summary>
    ''' Loads into a fresh object and hands it back through the ByRef argument, so the caller's
    ''' reference is replaced and the object it held before is not changed. The Boolean from
    ''' mFnOpenAsPj is ignored, so if parsing fails partway the caller still receives the new object
    ''' with only the fields set before the failure.
    ''' </summary>
    Public Shared Sub mPrReadDefaultConfig(ByRef aObjDatetime As clsCalDateTime)
        Dim lObjDateTime As New clsCalDateTime
        mFnOpenAsPj(lObjDateTime, Application.StartupPath & clsCnsts.CONST_DEFAULT_FILE)
        aObjDatetime = lObjDateTime
    End Sub

    ''' <summary>
    ''' Writes four keys into one section of aStrFilePath, taking the name from aStrPjName rather
    ''' than from the object, so a caller can save under another name. Dates are written with the
    ''' current culture's ToString and read back by mFnOpenAsPj with Date.Parse in the current
    ''' culture, so the round trip relies on both running under the same culture.
    ''' </summary>
    Public Shared Function mFnSaveAsPj(ByVal aStrPjName As String, ByVal aObjDateTime As clsCalDateTime, ByVal aStrFilePath As String) As Boolean
        Try
            WritePrivateProfileString(clsCnsts.CONST_DEFAULT_SAVE_INFO, clsCnsts.CONST_DEFAULT_SAVE_INFO_PJ_NAME, aStrPjName, aStrFilePath)

            WritePrivateProfileString(clsCnsts.CONST_DEFAULT_SAVE_INFO, clsCnsts.CONST_DEFAULT_SAVE_INFO_STARTDATETIME, aObjDateTime.mPrpStartDateTime.ToString, aStrFilePath)

            WritePrivateProfileString(clsCnsts.CONST_DEFAULT_SAVE_INFO, clsCnsts.CONST_DEFAULT_SAVE_INFO_STOPDATETIME, aObjDateTime.mPrpStopDateTime.ToString, aStrFilePath)

            ' The term is stored as its ToString text, which mFnOpenAsPj turns back into a number
            ' with CLng.
            WritePrivateProfileString(clsCnsts.CONST_DEFAULT_SAVE_INFO, clsCnsts.CONST_DEFAULT_SAVE_INFO_TERM, aObjDateTime.mPrpTerm.ToString, aStrFilePath)

            ' True means only that no exception was raised; the value each API call returns is not
            ' examined.
            Return True

        Catch ex As Exception
            ' A null aObjDateTime, for instance, throws at the start-time write and gives False,
            ' while the project name written just before it stays in the file.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the DefaultSaveInfo section written by mFnSaveAsPj into an existing object. Keys
    ''' missing from the file fall back to the built-in name, the current time and a term of 0.
    ''' </summary>
    Public Shared Function mFnOpenAsPj(ByRef aObjDateTime As clsCalDateTime, ByVal aStrFilePath As String) As Boolean
        ' Each buffer is pre-filled with nulls and the API writes the value into it followed by a
        ' terminator. The value is the text before the first null. A buffer of N characters holds
        ' at most N - 1 of them, so dates longer than 49 characters come back cut short.
        Dim lStrStartDateTime As String = New String(Chr(0), 50)
        Dim lStrStopDateTime As String = New String(Chr(0), 50)
        Dim lStrPjName As String = New String(Chr(0), 50)
        Dim lStrTerm As String = New String(Chr(0), 50)

        Try
            ' A missing key yields the built-in project-name constant instead of an empty value.
            GetPrivateProfileString(clsCnsts.CONST_DEFAULT_SAVE_INFO, clsCnsts.CONST_DEFAULT_SAVE_INFO_PJ_NAME, clsCnsts.CONST_DEFAULT_SAVE_INFO_DEFAULT_PJ_NAME, lStrPjName, lStrPjName.Length, aStrFilePath)
            ' A missing start or stop key defaults to the current time, formatted the same way the
            ' writer formats dates, so Date.Parse below can read it back.
            GetPrivateProfileString(clsCnsts.CONST_DEFAULT_SAVE_INFO, clsCnsts.CONST_DEFAULT_SAVE_INFO_STARTDATETIME, Date.Now.ToString, lStrStartDateTime, lStrStartDateTime.Length, aStrFilePath)
            GetPrivateProfileString(clsCnsts.CONST_DEFAULT_SAVE_INFO, clsCnsts.CONST_DEFAULT_SAVE_INFO_STOPDATETIME, Date.Now.ToString, lStrStopDateTime, lStrStopDateTime.Length, aStrFilePath)
            GetPrivateProfileString(clsCnsts.CONST_DEFAULT_SAVE_INFO, clsCnsts.CONST_DEFAULT_SAVE_INFO_TERM, clsCnsts.CONST_ZERO_VALUE, lStrTerm, lStrTerm.Length, aStrFilePath)

            ' Splitting at the first null drops the terminator and the unused padding, leaving
            ' only the value the API copied.
            aObjDateTime.mPrpPjName = Split(lStrPjName, Chr(0))(0)
            ' Date.Parse throws on text it cannot read, which ends in False; the project name set
            ' just above stays on the object, and the remaining fields keep their earlier values.
            aObjDateTime.mPrpStartDateTime = Date.Parse(Split(lStrStartDateTime, Chr(0))(0))
            aObjDateTime.mPrpStopDateTime = Date.Parse(Split(lStrStopDateTime, Chr(0))(0))
            ' CLng throws on text that is not numeric; when the key is absent, the zero constant
            ' is converted instead.
            aObjDateTime.mPrpTerm = CLng(Split(lStrTerm, Chr(0))(0))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the general options from the main config file beside the executable into the caller's
    ''' object, one key at a time. A flag is True only when the stored text equals CONST_TRUE_VALUE
    ''' exactly. Any other text, including a missing key that falls back to CONST_FALSE_VALUE, gives
    ''' False.
    ''' </summary>
    Public Shared Function mFnReadConfig(ByRef aObjConfigStruct As clsConfigStruct) As Boolean
        Dim lStrConfig As String

        Try
            ' A two-character buffer returns at most one character, so each flag is compared using
            ' only its first character, and a match with CONST_TRUE_VALUE is possible only if that
            ' constant is one character long. The same buffer is reused for all seven flags; this
            ' works because each read ends its value with a null, and Split discards whatever an
            ' earlier read left after it.
            lStrConfig = New String(Chr(0), 2)
            GetPrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_SYSTEMLOAD, clsCnsts.CONST_FALSE_VALUE, lStrConfig, lStrConfig.Length, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            If Split(lStrConfig, Chr(0))(0) = clsCnsts.CONST_TRUE_VALUE Then
                aObjConfigStruct.mPrpSystemLoad = True
            Else
                aObjConfigStruct.mPrpSystemLoad = False
            End If

            GetPrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_RUNLAST, clsCnsts.CONST_FALSE_VALUE, lStrConfig, lStrConfig.Length, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            If Split(lStrConfig, Chr(0))(0) = clsCnsts.CONST_TRUE_VALUE Then
                aObjConfigStruct.mPrpRunLast = True
            Else
                aObjConfigStruct.mPrpRunLast = False
            End If

            GetPrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_LOADMIN, clsCnsts.CONST_FALSE_VALUE, lStrConfig, lStrConfig.Length, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            If Split(lStrConfig, Chr(0))(0) = clsCnsts.CONST_TRUE_VALUE Then
                aObjConfigStruct.mPrpLoadMin = True
            Else
                aObjConfigStruct.mPrpLoadMin = False
            End If

            GetPrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_CLOSEMIN, clsCnsts.CONST_FALSE_VALUE, lStrConfig, lStrConfig.Length, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            If Split(lStrConfig, Chr(0))(0) = clsCnsts.CONST_TRUE_VALUE Then
                aObjConfigStruct.mPrpCloseMin = True
            Else
                aObjConfigStruct.mPrpCloseMin = False
            End If

            GetPrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_FFORM_ON, clsCnsts.CONST_FALSE_VALUE, lStrConfig, lStrConfig.Length, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            If Split(lStrConfig, Chr(0))(0) = clsCnsts.CONST_TRUE_VALUE Then
                aObjConfigStruct.mPrpFFormOn = True
            Else
                aObjConfigStruct.mPrpFFormOn = False
            End If

            GetPrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_ONCLOCK, clsCnsts.CONST_FALSE_VALUE, lStrConfig, lStrConfig.Length, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            If Split(lStrConfig, Chr(0))(0) = clsCnsts.CONST_TRUE_VALUE Then
                aObjConfigStruct.mPrpOnClock = True
            Else
                aObjConfigStruct.mPrpOnClock = False
            End If

            GetPrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_ONCLOCKWITHYEAR, clsCnsts.CONST_FALSE_VALUE, lStrConfig, lStrConfig.Length, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            If Split(lStrConfig, Chr(0))(0) = clsCnsts.CONST_TRUE_VALUE Then
                aObjConfigStruct.mPrpOnClockWithYear = True
            Else
                aObjConfigStruct.mPrpOnClockWithYear = False
            End If

            ' A new 100-character buffer lets the skin name be up to 99 characters long. A missing
            ' key gives the default skin name; the value stored under this key is the one
            ' mFnWriteSkinName writes.
            lStrConfig = New String(Chr(0), 100)
            GetPrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_SKIN_NAME, clsCnsts.CONST_SKIN_DEFAULT_NAME, lStrConfig, lStrConfig.Length, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            aObjConfigStruct.mPrpSkinName = Split(lStrConfig, Chr(0))(0)

            ' Sound file paths of up to 499 characters come back whole, and a missing key falls
            ' back to the music-file constant joined to the startup folder.
            lStrConfig = New String(Chr(0), 500)
            GetPrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_SOUNDFILE, Application.StartupPath & clsCnsts.CONST_CONFIG_MUSIC_FILE, lStrConfig, lStrConfig.Length, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            aObjConfigStruct.mPrpSoundFilePath = Split(lStrConfig, Chr(0))(0)

            ' Fields are assigned as each key is read, so an exception ends in False with the
            ' earlier fields already changed.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes the seven option flags and the sound file path into the main config file; the skin
    ''' name is not written here but by mFnWriteSkinName. Each flag becomes CONST_TRUE_VALUE or
    ''' CONST_FALSE_VALUE, the exact text that mFnReadConfig compares against. The keys are written
    ''' in a different order from the reader's, which does no harm because every value is addressed
    ''' by its key.
    ''' </summary>
    Public Shared Function mFnWriteConfig(ByVal aObjConfigStruct As clsConfigStruct) As Boolean
        Dim lStrConfig As String

        Try
            If aObjConfigStruct.mPrpSystemLoad Then
                lStrConfig = clsCnsts.CONST_TRUE_VALUE
            Else
                lStrConfig = clsCnsts.CONST_FALSE_VALUE
            End If
            WritePrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_SYSTEMLOAD, lStrConfig, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            If aObjConfigStruct.mPrpRunLast Then
                lStrConfig = clsCnsts.CONST_TRUE_VALUE
            Else
                lStrConfig = clsCnsts.CONST_FALSE_VALUE
            End If
            WritePrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_RUNLAST, lStrConfig, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)

            If aObjConfigStruct.mPrpLoadMin Then
                lStrConfig = clsCnsts.CONST_TRUE_VALUE
            Else
                lStrConfig = clsCnsts.CONST_FALSE_VALUE
            End If
            WritePrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_LOADMIN, lStrConfig, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)

            If aObjConfigStruct.mPrpFFormOn Then
                lStrConfig = clsCnsts.CONST_TRUE_VALUE
            Else
                lStrConfig = clsCnsts.CONST_FALSE_VALUE
            End If
            WritePrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_FFORM_ON, lStrConfig, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)

            If aObjConfigStruct.mPrpCloseMin Then
                lStrConfig = clsCnsts.CONST_TRUE_VALUE
            Else
                lStrConfig = clsCnsts.CONST_FALSE_VALUE
            End If
            WritePrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_CLOSEMIN, lStrConfig, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)

            If aObjConfigStruct.mPrpOnClock Then
                lStrConfig = clsCnsts.CONST_TRUE_VALUE
            Else
                lStrConfig = clsCnsts.CONST_FALSE_VALUE
            End If
            WritePrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_ONCLOCK, lStrConfig, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)

            If aObjConfigStruct.mPrpOnClockWithYear Then
                lStrConfig = clsCnsts.CONST_TRUE_VALUE
            Else
                lStrConfig = clsCnsts.CONST_FALSE_VALUE
            End If
            WritePrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_ONCLOCKWITHYEAR, lStrConfig, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)

            ' The path is written as given, but mFnReadConfig reads back at most 499 characters of
            ' it.
            lStrConfig = aObjConfigStruct.mPrpSoundFilePath
            WritePrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_SOUNDFILE, lStrConfig, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '写入浮动窗体的配置信息
    Public Shared Function mFnWriteFFormConfig(ByVal aObjConfigFloatForm As clsConfigFloatForm) As Boolean
        ' Stores the float form's position and its locked flag under their own section of the main
        ' config file, using the same path as the general options.
        Dim lStrConfig As String
        Try
            ' For example, a location of (-20, 340) is stored as "-20,340", which
            ' mFnReadFFormConfig splits at the first comma.
            lStrConfig = aObjConfigFloatForm.mPrpLocation.X.ToString & "," & aObjConfigFloatForm.mPrpLocation.Y.ToString

            WritePrivateProfileString(clsCnsts.CONST_CONFIG_FFORM_INFO, clsCnsts.CONST_CONFIG_FFORM_LOCATIN, lStrConfig, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            If aObjConfigFloatForm.mPrpLocked Then
                lStrConfig = clsCnsts.CONST_TRUE_VALUE
            Else
                lStrConfig = clsCnsts.CONST_FALSE_VALUE
            End If

            WritePrivateProfileString(clsCnsts.CONST_CONFIG_FFORM_INFO, clsCnsts.CONST_CONFIG_FFORM_LOCK, lStrConfig, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '读取浮动窗体的配置信息
    Public Shared Function mFnReadFFormConfig(ByRef aObjConfigFloatForm As clsConfigFloatForm) As Boolean
        Dim lStrConfig As String

        Dim lStrArryConfig() As String

        Try
            ' A 20-character buffer keeps at most 19 characters, enough for two signed integers
            ' and a comma. A missing key falls back to the location-default constant, which goes
            ' through the same parsing below.
            lStrConfig = New String(Chr(0), 20)
            GetPrivateProfileString(clsCnsts.CONST_CONFIG_FFORM_INFO, clsCnsts.CONST_CONFIG_FFORM_LOCATIN, clsCnsts.CONST_LOCATION_DEFAULT_VALUE, lStrConfig, lStrConfig.Length, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            ' Splitting with a limit of 2 yields X and Y, and any further commas stay in the
            ' second part. Text with no comma gives a single element, so indexing element 1 throws
            ' and the method returns False with the location unchanged.
            lStrArryConfig = Split(Split(lStrConfig, Chr(0))(0), ",", 2)

            aObjConfigFloatForm.mPrpLocation = New Point(CInt(lStrArryConfig(0)), CInt(lStrArryConfig(1)))

            ' A fresh two-character buffer, so the lock flag is read like the flags in
            ' mFnReadConfig: at most one character, compared with CONST_TRUE_VALUE.
            lStrConfig = New String(Chr(0), 2)
            GetPrivateProfileString(clsCnsts.CONST_CONFIG_FFORM_INFO, clsCnsts.CONST_CONFIG_FFORM_LOCK, clsCnsts.CONST_FALSE_VALUE, lStrConfig, lStrConfig.Length, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)
            If Split(lStrConfig, Chr(0))(0) = clsCnsts.CONST_TRUE_VALUE Then
                aObjConfigFloatForm.mPrpLocked = True
            Else
                aObjConfigFloatForm.mPrpLocked = False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '读取皮肤设置信息
    Public Shared Function mFnReadSkinConfig(ByRef aObjSkinStruct As clsConfigSkinStruct) As Boolean
        ' Reads colours and positions from the file of the skin named by
        ' aObjSkinStruct.mPrpSkinName, so that property must be set before the call. The path
        ' joins the startup folder, the skin folder constant, the name and the skin file constant,
        ' with no separators added between them.
        Dim lStrSkin As String
        Dim lStrArryConfig As String()

        Try
            ' Twenty characters hold 19, enough for the longest colour text "255,255,255,255" (15
            ' characters). This one buffer serves every key, and Split at the first null drops
            ' anything an earlier, longer value left behind.
            lStrSkin = New String(Chr(0), 20)

            GetPrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_LOCKBTM_COLOR, clsCnsts.CONST_COLOR_DEFAULT_VALUE, lStrSkin, lStrSkin.Length, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)
            ' The parts are taken as alpha, red, green and blue, the order mFnWriteSkinConfig
            ' writes them. Fewer than four parts make the indexing throw, and Color.FromArgb
            ' rejects any part outside 0 to 255. Either case ends the method with False, leaving
            ' this field and the later ones as they were and the earlier ones already changed.
            lStrArryConfig = Split(Split(lStrSkin, Chr(0))(0), ",", 4)

            aObjSkinStruct.mPrpLockBtmColor = Color.FromArgb(CInt(lStrArryConfig(0)), CInt(lStrArryConfig(1)), CInt(lStrArryConfig(2)), CInt(lStrArryConfig(3)))

            GetPrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_CLOSEBTM_COLOR, clsCnsts.CONST_COLOR_DEFAULT_VALUE, lStrSkin, lStrSkin.Length, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)
            lStrArryConfig = Split(Split(lStrSkin, Chr(0))(0), ",", 4)

            aObjSkinStruct.mPrpCloseBtmColor = Color.FromArgb(CInt(lStrArryConfig(0)), CInt(lStrArryConfig(1)), CInt(lStrArryConfig(2)), CInt(lStrArryConfig(3)))

            GetPrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_TITLE_COLOR, clsCnsts.CONST_COLOR_DEFAULT_VALUE, lStrSkin, lStrSkin.Length, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)
            lStrArryConfig = Split(Split(lStrSkin, Chr(0))(0), ",", 4)

            aObjSkinStruct.mPrpTitleColor = Color.FromArgb(CInt(lStrArryConfig(0)), CInt(lStrArryConfig(1)), CInt(lStrArryConfig(2)), CInt(lStrArryConfig(3)))

            GetPrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_NUM_COLOR, clsCnsts.CONST_COLOR_DEFAULT_VALUE, lStrSkin, lStrSkin.Length, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)
            lStrArryConfig = Split(Split(lStrSkin, Chr(0))(0), ",", 4)

            aObjSkinStruct.mPrpNumColor = Color.FromArgb(CInt(lStrArryConfig(0)), CInt(lStrArryConfig(1)), CInt(lStrArryConfig(2)), CInt(lStrArryConfig(3)))

            GetPrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_TRANSPARENT_COLOR, clsCnsts.CONST_COLOR_DEFAULT_VALUE, lStrSkin, lStrSkin.Length, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)
            lStrArryConfig = Split(Split(lStrSkin, Chr(0))(0), ",", 4)

            aObjSkinStruct.mPrpTransparentColor = Color.FromArgb(CInt(lStrArryConfig(0)), CInt(lStrArryConfig(1)), CInt(lStrArryConfig(2)), CInt(lStrArryConfig(3)))

            GetPrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_LOCKBTM_LOCATION, clsCnsts.CONST_LOCATION_DEFAULT_VALUE, lStrSkin, lStrSkin.Length, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)
            ' Positions use the same "X,Y" text as the float form, split into two parts, with the
            ' location-default constant used when a key is missing.
            lStrArryConfig = Split(Split(lStrSkin, Chr(0))(0), ",", 2)

            aObjSkinStruct.mPrpLockBtmLocation = New Point(CInt(lStrArryConfig(0)), CInt(lStrArryConfig(1)))

            GetPrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_CLOSEBTM_LOCATION, clsCnsts.CONST_LOCATION_DEFAULT_VALUE, lStrSkin, lStrSkin.Length, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)
            lStrArryConfig = Split(Split(lStrSkin, Chr(0))(0), ",", 2)

            aObjSkinStruct.mPrpCloseBtmLocation = New Point(CInt(lStrArryConfig(0)), CInt(lStrArryConfig(1)))

            GetPrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_TITLE_LOCATION, clsCnsts.CONST_LOCATION_DEFAULT_VALUE, lStrSkin, lStrSkin.Length, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)
            lStrArryConfig = Split(Split(lStrSkin, Chr(0))(0), ",", 2)

            aObjSkinStruct.mPrpTitleLocation = New Point(CInt(lStrArryConfig(0)), CInt(lStrArryConfig(1)))

            GetPrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_NUM_LOCATION, clsCnsts.CONST_LOCATION_DEFAULT_VALUE, lStrSkin, lStrSkin.Length, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)
            lStrArryConfig = Split(Split(lStrSkin, Chr(0))(0), ",", 2)

            aObjSkinStruct.mPrpNumLocation = New Point(CInt(lStrArryConfig(0)), CInt(lStrArryConfig(1)))

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '写入皮肤的设置信息
    Public Shared Function mFnWriteSkinConfig(ByVal aObjSkinStruct As clsConfigSkinStruct) As Boolean
        ' Writes the five colours and four positions back to the named skin's file, in the text
        ' forms mFnReadSkinConfig parses, so mPrpSkinName decides which skin's file is
        ' overwritten.
        Dim lStrSkin As String
        ' Seven slots, indices 0 to 6, hold four components with commas between them. A colour
        ' made by Color.FromArgb(255, 0, 128, 64) becomes "255,0,128,64", with alpha first to
        ' match the reader's FromArgb call.
        Dim lArryStrRGBA(6) As String

        Try
            lArryStrRGBA(0) = aObjSkinStruct.mPrpCloseBtmColor.A.ToString
            lArryStrRGBA(1) = ","
            lArryStrRGBA(2) = aObjSkinStruct.mPrpCloseBtmColor.R.ToString
            lArryStrRGBA(3) = ","
            lArryStrRGBA(4) = aObjSkinStruct.mPrpCloseBtmColor.G.ToString
            lArryStrRGBA(5) = ","
            lArryStrRGBA(6) = aObjSkinStruct.mPrpCloseBtmColor.B.ToString
            lStrSkin = String.Concat(lArryStrRGBA)

            WritePrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_CLOSEBTM_COLOR, lStrSkin, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)

            ' The array is refilled for each colour, and every slot is rewritten, so nothing
            ' carries over from the previous colour.
            lArryStrRGBA(0) = aObjSkinStruct.mPrpLockBtmColor.A.ToString
            lArryStrRGBA(1) = ","
            lArryStrRGBA(2) = aObjSkinStruct.mPrpLockBtmColor.R.ToString
            lArryStrRGBA(3) = ","
            lArryStrRGBA(4) = aObjSkinStruct.mPrpLockBtmColor.G.ToString
            lArryStrRGBA(5) = ","
            lArryStrRGBA(6) = aObjSkinStruct.mPrpLockBtmColor.B.ToString
            lStrSkin = String.Concat(lArryStrRGBA)

            WritePrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_LOCKBTM_COLOR, lStrSkin, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)

            lArryStrRGBA(0) = aObjSkinStruct.mPrpTitleColor.A.ToString
            lArryStrRGBA(1) = ","
            lArryStrRGBA(2) = aObjSkinStruct.mPrpTitleColor.R.ToString
            lArryStrRGBA(3) = ","
            lArryStrRGBA(4) = aObjSkinStruct.mPrpTitleColor.G.ToString
            lArryStrRGBA(5) = ","
            lArryStrRGBA(6) = aObjSkinStruct.mPrpTitleColor.B.ToString
            lStrSkin = String.Concat(lArryStrRGBA)

            WritePrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_TITLE_COLOR, lStrSkin, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)

            lArryStrRGBA(0) = aObjSkinStruct.mPrpNumColor.A.ToString
            lArryStrRGBA(1) = ","
            lArryStrRGBA(2) = aObjSkinStruct.mPrpNumColor.R.ToString
            lArryStrRGBA(3) = ","
            lArryStrRGBA(4) = aObjSkinStruct.mPrpNumColor.G.ToString
            lArryStrRGBA(5) = ","
            lArryStrRGBA(6) = aObjSkinStruct.mPrpNumColor.B.ToString
            lStrSkin = String.Concat(lArryStrRGBA)

            WritePrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_NUM_COLOR, lStrSkin, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)

            lArryStrRGBA(0) = aObjSkinStruct.mPrpTransparentColor.A.ToString
            lArryStrRGBA(1) = ","
            lArryStrRGBA(2) = aObjSkinStruct.mPrpTransparentColor.R.ToString
            lArryStrRGBA(3) = ","
            lArryStrRGBA(4) = aObjSkinStruct.mPrpTransparentColor.G.ToString
            lArryStrRGBA(5) = ","
            lArryStrRGBA(6) = aObjSkinStruct.mPrpTransparentColor.B.ToString
            lStrSkin = String.Concat(lArryStrRGBA)

            WritePrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_TRANSPARENT_COLOR, lStrSkin, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)

            ' Positions are written as "X,Y" with no spaces, matching the two-part split in the
            ' reader.
            lStrSkin = aObjSkinStruct.mPrpCloseBtmLocation.X.ToString & "," & aObjSkinStruct.mPrpCloseBtmLocation.Y.ToString

            WritePrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_CLOSEBTM_LOCATION, lStrSkin, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)

            lStrSkin = aObjSkinStruct.mPrpLockBtmLocation.X.ToString & "," & aObjSkinStruct.mPrpLockBtmLocation.Y.ToString

            WritePrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_LOCKBTM_LOCATION, lStrSkin, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)

            lStrSkin = aObjSkinStruct.mPrpTitleLocation.X.ToString & "," & aObjSkinStruct.mPrpTitleLocation.Y.ToString

            WritePrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_TITLE_LOCATION, lStrSkin, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)

            lStrSkin = aObjSkinStruct.mPrpNumLocation.X.ToString & "," & aObjSkinStruct.mPrpNumLocation.Y.ToString

            WritePrivateProfileString(clsCnsts.CONST_SKIN_CONFIG_INFO, clsCnsts.CONST_SKIN_CONFIG_NUM_LOCATION, lStrSkin, Application.StartupPath & clsCnsts.CONST_SKIN_FLORDER & aObjSkinStruct.mPrpSkinName & clsCnsts.CONST_SKIN_CONFIG_FILE)

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '写入皮肤名称
    Public Shared Function mFnWriteSkinName(ByVal aStrSkinName As String) As Boolean
        ' Stores the skin name under the same main-config key that mFnReadConfig reads into
        ' mPrpSkinName. The skin-config methods use a name only once it is placed on their
        ' argument's mPrpSkinName.
        Try
            WritePrivateProfileString(clsCnsts.CONST_CONFIG_INFO, clsCnsts.CONST_CONFIG_SKIN_NAME, aStrSkinName, Application.StartupPath & clsCnsts.CONST_CONFIG_FILE)

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
