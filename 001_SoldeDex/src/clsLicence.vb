''' <summary>
''' クラス：ライセンス管理
''' </summary>
''' <remarks>整理番号：Lic2012-01</remarks>
Public Class clsLicence
    Public Licenced As Boolean         'ライセンス
    Public Trial As Boolean            '試用期間
    Public TrialDates As Double = 10   '試用期間（未定のため暫定10日間）
    Public RemainDates As Integer      '残りの日数
    Public AppName As String           'アプリケーション識別名称		（ライセンス管理キーに使用）
    Public AppNameForUser As String    'アプリケーション名称（表示用）
    Public Manufacture As String       'メーカー名


    ''' <summary>
    ''' ライセンス認証の確認
    ''' </summary>
    Public Sub Check()
        ' Check settles Licenced, Trial and RemainDates for this start and shows the matching
        ' form. There are three routes: a first start with no registry data, a trial start when
        ' Hold3 is empty, and a licensed start when Hold3 holds a key. Every registry value sits
        ' under Manufacture\AppName. Any failure goes to ERR_PROC, which only shows a message, so
        ' callers must read Licenced and Trial afterwards to decide whether to go on.
        Dim reg As New clsRegistry

        Dim hold1 As String				'管理キー
        Dim hold2 As String				'管理キー
        Dim key As String				'ライセンスキー
        Dim wk As String				'作業用

        Dim Tod As Date
        Dim StartDay As Date
        Dim Gap As TimeSpan

        Dim wForm As frmWelcome
        Dim oForm As frmOver
        Dim tForm As frmTrial

        Dim TSTART As String
        Dim TEND As String

        Dim RandomNum As Integer

        '初回起動などライセンス情報が未登録か設定に異常があった場合、ライセンス情報を登録
        If reg.CheckRegKey(Manufacture & "\" & AppName) = False And (GetSetting(Manufacture, AppName, "Startup", "19610714") = "19610714") Then

            '会社名の後に"\"が入るとユーザー単位のレジストリとなる
            'RegRead/Write の仕組み上会社名＞アプリケーション名の順で設定する必要がある
            wForm = New frmWelcome
            ' This branch runs only when the Manufacture\AppName key is missing and the "Startup"
            ' setting is absent or equal to its default, so it is taken on a first start.
            wForm.AppName = AppName
            wForm.AppNameForUser = AppNameForUser

            ''' （プロジェクトのプロパティ＞アプリケーション＞起動フォーム指定	でスタートアップフォームの指定が必要）
            wForm.ShowDialog()									'ShowDialogでロードされる

            ' The welcome form reports three things: the entered key, whether the user agreed to
            ' register, and whether a trial was chosen. If neither is set, control falls through
            ' to the final Exit Sub with both flags False.
            key = wForm.LicenceKey
            Licenced = wForm.LicenceAgree
            Trial = wForm.Trial
            If Licenced = True Then
                '同意する場合、ライセンスキーの検証
                key = Mid(key, 1, 2) + Mid(key, 12, 1) + Mid(key, 4, 1) + Mid(key, 10, 1) + Mid(key, 6, 4) + Mid(key, 5, 1) + Mid(key, 11, 1) + Mid(key, 3, 1)
                ' On failure, Licenced keeps the True value the form returned.
                If reg.CreateRegKey(Manufacture & "\" & AppName & "\Hold3", key) = False Then
                    MsgBox("ライセンス情報が登録できません！", MsgBoxStyle.Exclamation, AppName)
                    Exit Sub
                Else
                    MsgBox("ライセンス登録が完了しました。", MsgBoxStyle.Information, AppName)
                End If
            Else
                '同意しない場合、起動日付を登録し、試用期間へ
                If Trial = True Then
                    wk = Format(Now, "yyyyMMdd")      '起動日付（YYYYMMDD形式）
                    Randomize()
                    ' A digit from 0 to 9 whose parity picks the character layout for the stored
                    ' date. It is saved as the 12th character so that a reader can pick the same
                    ' layout.
                    RandomNum = Int(10 * Rnd())				'乱数によって登録順序を決定（0〜9）
                    If RandomNum Mod 2 = 0 Then
                        '偶数
                        hold1 = CInt(Int(10 * Rnd())) & Mid(wk, 7, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 3, 1) & Mid(wk, 8, 1) & Mid(wk, 4, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 6, 1) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & Mid(wk, 5, 1) & RandomNum.ToString & CInt(Int(10 * Rnd()))
                        hold2 = Mid(wk, 6, 1) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & Mid(wk, 5, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 3, 1) & Mid(wk, 7, 1) & Mid(wk, 4, 1) & RandomNum.ToString & Mid(wk, 8, 1)
                    Else
                        '奇数
                        hold2 = CInt(Int(10 * Rnd())) & Mid(wk, 7, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 3, 1) & Mid(wk, 8, 1) & Mid(wk, 4, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 6, 1) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & Mid(wk, 5, 1) & RandomNum.ToString & CInt(Int(10 * Rnd()))
                        ' In the odd layout, characters 9, 11, 7, 1, 10 and 13 hold yyMMdd. Hold1
                        ' and Hold2 get opposite layouts, each with fresh random filler.
                        hold1 = Mid(wk, 6, 1) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & Mid(wk, 5, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 3, 1) & Mid(wk, 7, 1) & Mid(wk, 4, 1) & RandomNum.ToString & Mid(wk, 8, 1)
                    End If

                    ' The return values of both writes are ignored, and the trial length is then
                    ' set to a fixed 10 days without using TrialDates.
                    reg.CreateRegKey(Manufacture & "\" & AppName & "\Hold1", hold1)		'起動日付を登録
                    reg.CreateRegKey(Manufacture & "\" & AppName & "\Hold2", hold2)		'起動日付を登録
                    RemainDates = 10
                    Exit Sub
                End If
            End If
        Else
            ' Any exception here goes to ERR_PROC. That includes a missing value, a non-digit
            ' passed to CInt, or an impossible day such as the 31st of a 30-day month in New Date.
            Try
                ''' 試用期間内	残りの期間算出
                key = reg.ReadRegKey(Manufacture & "\" & AppName & "\Hold3")	'ライセンス管理キーの取得
                ' An empty Hold3 means no licence has been registered, so the trial dates are
                ' checked instead.
                If key = "" Then
                    '試用期間内の場合
                    wk = reg.ReadRegKey(Manufacture & "\" & AppName & "\Hold1")		'管理キー（起動日付）の取得
                    ' The 12th character is the layout digit. An even value means the even
                    ' layout's positions are used to rebuild yyMMdd into TSTART.
                    If CInt(Mid(wk, 12, 1)) Mod 2 = 0 Then
                        TSTART = Mid(wk, 4, 1) + Mid(wk, 6, 1) + Mid(wk, 11, 1) + Mid(wk, 8, 1) + Mid(wk, 2, 1) + Mid(wk, 5, 1)
                        ' Two-digit years are only accepted from 03 to 53, months from 1 to 12 and
                        ' days from 1 to 31. TSTART is validated here but not used further.
                        If CInt(Mid(TSTART, 1, 2)) < 3 Or CInt(Mid(TSTART, 1, 2)) > 53 Then GoTo ERR_PROC
                        If CInt(Mid(TSTART, 3, 2)) < 1 Or CInt(Mid(TSTART, 3, 2)) > 12 Then GoTo ERR_PROC
                        RandomNum = Mid(TSTART, 5, 2)
                        If CInt(Mid(TSTART, 5, 2)) < 1 Or CInt(Mid(TSTART, 5, 2)) > 31 Then GoTo ERR_PROC
                    Else
                        TSTART = Mid(wk, 9, 1) + Mid(wk, 11, 1) + Mid(wk, 7, 1) + Mid(wk, 1, 1) + Mid(wk, 10, 1) + Mid(wk, 13, 1)
                        RandomNum = Mid(TSTART, 1, 2)
                        If CInt(Mid(TSTART, 1, 2)) < 3 Or CInt(Mid(TSTART, 1, 2)) > 53 Then GoTo ERR_PROC
                        If CInt(Mid(TSTART, 3, 2)) < 1 Or CInt(Mid(TSTART, 3, 2)) > 12 Then GoTo ERR_PROC
                        If CInt(Mid(TSTART, 5, 2)) < 1 Or CInt(Mid(TSTART, 5, 2)) > 31 Then GoTo ERR_PROC
                    End If

                    '管理キー（前回起動時間）の取得
                    wk = reg.ReadRegKey(Manufacture & "\" & AppName & "\Hold2")
                    ' For Hold2 the parity test is the reverse of Hold1's: an even digit reads the
                    ' odd layout's positions.
                    If CInt(Mid(wk, 12, 1)) Mod 2 = 0 Then
                        TEND = Mid(wk, 9, 1) + Mid(wk, 11, 1) + Mid(wk, 7, 1) + Mid(wk, 1, 1) + Mid(wk, 10, 1) + Mid(wk, 13, 1)
                    Else
                        TEND = Mid(wk, 4, 1) + Mid(wk, 6, 1) + Mid(wk, 11, 1) + Mid(wk, 8, 1) + Mid(wk, 2, 1) + Mid(wk, 5, 1)
                    End If
                    If CInt(Mid(TEND, 1, 2)) < 3 Or CInt(Mid(TEND, 1, 2)) > 53 Then GoTo ERR_PROC
                    If CInt(Mid(TEND, 3, 2)) < 1 Or CInt(Mid(TEND, 3, 2)) > 12 Then GoTo ERR_PROC
                    If CInt(Mid(TEND, 5, 2)) < 1 Or CInt(Mid(TEND, 5, 2)) > 31 Then GoTo ERR_PROC

                    StartDay = Today                                    '残りの日数は今日から数える
                    ' TEND is taken as a date in 20yy, and the trial ends TrialDates days after
                    ' it.
                    Tod = New Date(CInt("20" & Mid(TEND, 1, 2)), CInt(Mid(TEND, 3, 2)), CInt(Mid(TEND, 5, 2)))

                    Tod = Tod.AddDays(TrialDates)
                    ' Suppose TEND plus 10 days lies 7 days after today. Then Gap.Days is 7 and 7
                    ' days remain. On the end day itself it is 0, which still counts as a trial;
                    ' one day later it is -1, which goes to the expired branch.
                    Gap = Tod.Subtract(StartDay)
                    If Gap.Days >= 0 Then
                        '試用期間内
                        Trial = True
                        RemainDates = Gap.Days

                        '起動日付の書き換え
                        wk = Format(Now, "yyyyMMdd")   '起動日付（YYYYMMDD形式）
                        ' Hold1 is rewritten with today's date and a new random layout on every
                        ' trial start.
                        Randomize()
                        RandomNum = Int(10 * Rnd())				'乱数によって登録順序を決定（0〜9）
                        If RandomNum Mod 2 = 0 Then
                            '偶数
                            hold1 = CInt(Int(10 * Rnd())) & Mid(wk, 7, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 3, 1) & Mid(wk, 8, 1) & Mid(wk, 4, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 6, 1) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & Mid(wk, 5, 1) & RandomNum.ToString & CInt(Int(10 * Rnd()))
                        Else
                            '奇数
                            hold1 = Mid(wk, 6, 1) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & Mid(wk, 5, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 3, 1) & Mid(wk, 7, 1) & Mid(wk, 4, 1) & RandomNum.ToString & Mid(wk, 8, 1)
                        End If
                        reg.WriteRegKey(Manufacture & "\" & AppName & "\Hold1", hold1)		'起動日付を登録
                        ' Hold2 is re-encoded with fresh random digits, but its date stays the old
                        ' TEND. Because of this, the trial end does not move from one start to the
                        ' next.
                        wk = "20" & TEND
                        Randomize()
                        RandomNum = Int(10 * Rnd())				'乱数によって前回起動時間の登録順序を決定（0〜9）
                        If RandomNum Mod 2 = 0 Then
                            '偶数
                            hold2 = Mid(wk, 6, 1) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & Mid(wk, 5, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 3, 1) & Mid(wk, 7, 1) & Mid(wk, 4, 1) & RandomNum.ToString & Mid(wk, 8, 1)
                        Else
                            '奇数		乱数順序２
                            hold2 = CInt(Int(10 * Rnd())) & Mid(wk, 7, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 3, 1) & Mid(wk, 8, 1) & Mid(wk, 4, 1) & CInt(Int(10 * Rnd())) & Mid(wk, 6, 1) & CInt(Int(10 * Rnd())) & CInt(Int(10 * Rnd())) & Mid(wk, 5, 1) & RandomNum.ToString & CInt(Int(10 * Rnd()))
                        End If
                        ' Both Hold1 and Hold2 are overwritten by WriteRegKey, unlike the
                        ' first-start path, which uses CreateRegKey.
                        reg.WriteRegKey(Manufacture & "\" & AppName & "\Hold2", hold2)			'上書き

                        If tForm Is Nothing Then
                            tForm = New frmTrial
                        End If
                        ' The form gets the days left before ShowDialog, so it can show them. Its
                        ' LicenceKey and LicenceAgree are read after it closes.
                        tForm.RemainDates = RemainDates
                        tForm.AppName = AppName
                        tForm.ShowDialog()									'ShowDialogでロードされる

                        key = tForm.LicenceKey
                        Licenced = tForm.LicenceAgree
                        ' If the user registers during the trial, the key is stored the same way
                        ' as on a first start. Only a successful write sets Trial to False.
                        If Licenced = True Then
                            '同意する場合、ライセンスキーの検証
                            key = Mid(key, 1, 2) + Mid(key, 12, 1) + Mid(key, 4, 1) + Mid(key, 10, 1) + Mid(key, 6, 4) + Mid(key, 5, 1) + Mid(key, 11, 1) + Mid(key, 3, 1)
                            If reg.CreateRegKey(Manufacture & "\" & AppName & "\Hold3", key) = False Then
                                MsgBox("ライセンス情報が登録できません！", MsgBoxStyle.Exclamation, AppName)
                            Else
                                MsgBox("ライセンス登録が完了しました。", MsgBoxStyle.Information, AppName)
                                Licenced = True
                                Trial = False
                            End If
                        End If
                    Else
                        '試用期間外
                        oForm = New frmOver
                        ' Once the trial has run out, only the frmOver dialog can change the
                        ' result. If the user does not register, Licenced stays False and Trial is
                        ' not changed here.
                        oForm.AppName = AppName
                        oForm.ShowDialog()
                        key = oForm.LicenceKey
                        Licenced = oForm.LicenceAgree
                        If Licenced = True Then
                            '同意する場合、ライセンスキーの検証
                            key = Mid(key, 1, 2) + Mid(key, 12, 1) + Mid(key, 4, 1) + Mid(key, 10, 1) + Mid(key, 6, 4) + Mid(key, 5, 1) + Mid(key, 11, 1) + Mid(key, 3, 1)
                            If reg.CreateRegKey(Manufacture & "\" & AppName & "\Hold3", key) = False Then
                                MsgBox("ライセンス情報が登録できません！", MsgBoxStyle.Exclamation, AppName)
                            Else
                                MsgBox("ライセンス登録が完了しました。", MsgBoxStyle.Information, AppName)
                                Licenced = True
                                Trial = False
                            End If
                        End If
                    End If
                Else
                    ''' 本登録
                    Dim LKC As New LicenceKeyCheck
                    ' The stored key was reordered when it was saved, and this same reorder
                    ' restores the entered order before LicenceKeyCheck.Check runs.
                    key = Mid(key, 1, 2) + Mid(key, 12, 1) + Mid(key, 4, 1) + Mid(key, 10, 1) + Mid(key, 6, 4) + Mid(key, 5, 1) + Mid(key, 11, 1) + Mid(key, 3, 1)

                    'ライセンスキーの検証
                    If LKC.Check(key, AppName) = True Then
                        '登録状態で試用期間だった場合、登録扱い
                        Licenced = True
                        ' A verified key overrides any trial state left in Hold1 and Hold2.
                        Trial = False
                    Else
                        '外部での削除などで登録情報を変更された場合、不具合が発生する。
                        '保証外であることを表記
                        GoTo ERR_PROC
                    End If
                End If

            Catch
                ' The Catch sends every error to the same message as an expired trial.
                GoTo ERR_PROC
            End Try

        End If
        Exit Sub

ERR_PROC:
        ' Chr(13) and Chr(10) split the message over two lines. The routine then ends with no flag
        ' changed here.
        MsgBox("試用期限が過ぎていますので、起動できません" & Chr(13) & Chr(10) & "引続きのご使用はライセンス登録をお願いします。", MsgBoxStyle.Critical, AppName)
        Exit Sub

    End Sub

    ''' <summary>
    ''' 手動登録
    ''' </summary>
    Public Function Registry(ByVal AppliName As String) As Boolean
        ' Registry lets a user register a key by hand for AppliName, reordering and storing it in
        ' Hold3 as Check does. It returns True only when the user agreed and the write succeeded.
        Dim reg As New clsRegistry								'レジストリ
        Dim frm As New frmLicence

        Dim key As String				'ライセンスキー


        frm.AppName = AppliName
        frm.ShowDialog()
        key = frm.LicenceKey					'フォームコンポーネントから認証キーを取得

        '同意ボタンが押されるとキーのチェックが行われる
        Me.Licenced = frm.LicenceAgree
        ' If the user did not agree, no Return runs, so the function gives the Boolean default
        ' False.
        If Me.Licenced = True Then
            key = Mid(key, 1, 2) + Mid(key, 12, 1) + Mid(key, 4, 1) + Mid(key, 10, 1) + Mid(key, 6, 4) + Mid(key, 5, 1) + Mid(key, 11, 1) + Mid(key, 3, 1)
            ' The path uses the AppliName argument, not the AppName field, so it can register a
            ' different application under the same Manufacture.
            If reg.CreateRegKey(Manufacture & "\" & AppliName & "\Hold3", key) = False Then
                MsgBox("ライセンス情報が登録できません！", MsgBoxStyle.Exclamation, AppliName)
                Return False
            Else
                'レジストリへの登録が成功した場合 ＊ Licenced が True のまま渡される
                MsgBox("ライセンス登録が完了しました。", MsgBoxStyle.Information, AppliName)
                Me.Licenced = True
                Me.Trial = False
                Return True
            End If
        End If
    End Function
End Class
