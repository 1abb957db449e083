' Holds the application's shared state as public module-level fields and two enums, with no
' procedures of its own. Forms read and write these fields directly; for example, frmStart sets
' SkipWelcome. Every value therefore lasts for the life of the process and is visible to all code
' in the project. Fields start at their type defaults (0, False, Nothing, Color.Empty or an empty
' Size), except for the two strings set at declaration. Code that reads a field before any form
' assigns it sees those defaults.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports SoldeDex.clsCalendar
Imports SoldeDex.ImageClass
Imports JSLib02.GrpFunc
Imports JSLib02.ObjFileFunc
Imports JSLib02.Registry
Imports Microsoft.Win32

''' <summary>
''' Because this is a Module, its members are implicitly Shared and can be used unqualified anywhere
''' in the project. A form field with the same name, such as AppName or Trial in frmWelcome, hides
''' the one here inside that form. Enum members take consecutive values from 0, so Stick.NoStick is
''' 0 and an unassigned SelectStick reads as NoStick.
''' </summary>
Module Module1

#Region "共通関数"

#Region "列挙"

    ''' <summary>ピクチャーボックスのスタンドバイ状態</summary>
    Enum PicSize
        ''' <summary>自由</summary>
        Free
        ''' <summary>オリジナルの大きさ</summary>
        Original
        ''' <summary>自由なサイズで設定可能なサイズ</summary>
        Max
    End Enum

    ''' <summary>選択されたスティック</summary>
    Enum Stick
        ''' <summary>設定しない</summary>
        NoStick
        ''' <summary>左上</summary>
        UpperLeft
        ''' <summary>右上</summary>
        UpperRight
        ''' <summary>左下</summary>
        LowerLeft
        ''' <summary>右下</summary>
        LowerRight
        ''' <summary>中央寄せ</summary>
        Center
    End Enum

#End Region

#Region "変数"
    ''' <summary>
    ''' Initialized at declaration but not declared Const, so any code can reassign it at run time.
    ''' </summary>
    Public Manufacture As String = "MelsaVel"
    ''' <summary>
    ''' frmWelcome declares its own AppName, which its Load handler uses for the window title and
    ''' label. This value reaches that form only if the caller copies it into the form's field.
    ''' </summary>
    Public AppName As String = "わくわくビュー"

#Region "ライセンスキー"
    ''' <summary>試用</summary>
    Public Trial As Boolean
    ''' <summary>ライセンス中</summary>
    Public Licenced As Boolean
#End Region

#Region "[プログラム]"

#Region "ファイル"
    ''' <summary>フォルダー選択テキストファイル保存フォルダー名</summary>
    Public Folders As String

    ''' <summary>ピクチャーボックスの大きさ</summary>
    Public MyPicSize As Integer

    ''' <summary>
    ''' Size is a structure, so before assignment this holds a width and height of 0 rather than
    ''' Nothing.
    ''' </summary>
    Public FreePicSize As Size

    ''' <summary>ピクチャーボックスの状態を保存する文字列</summary>
    Public sPicSize As String

    ''' <summary>画像を表示しているフレーム</summary>
    Public Frame As String

#End Region

#Region "画像"
    ''' <summary>ピクチャーボックスの大きさを記録する変数</summary>
    Public CHeight As Integer

    ''' <summary>ピクチャーボックスに入れられる画像のパス</summary>
    Public PicPath As String

#End Region

#End Region

#Region "[フォルダ]"

    ''' <summary>フォルダー選択で選ばれたフォルダのパス</summary>
    Public Folder As String

    ''' <summary>フォルダー選択で選ばれたフォルダ内の３つのフォルダのパス</summary>
    Public PicFolders() As String

    ''' <summary>
    ''' Remains Nothing until assigned. Comparisons with = treat Nothing as an empty string, but
    ''' calling a member such as Length on it throws NullReferenceException.
    ''' </summary>
    Public subFolder As String

    ''' <summary>[フォルダ]タブ選択されたフォルダのテキストファイル名</summary>
    Public FolderFile As String

    ''' <summary>[フォルダ]タブフォルダー選択タブに画像を表示</summary>
    Public SelectTab As Integer

    '写真を入れる変数を;分割したもの
    Public FolderContent(3000) As String

    ''' <summary>
    ''' Declared with the same upper bound as FolderContent. A VB upper bound of 3000 gives 3001
    ''' elements, indices 0 to 3000, and using index 3001 throws IndexOutOfRangeException.
    ''' </summary>
    Public FrContent(3000) As String

    ''' <summary>フォルダーを選択し[決定]ボタンを押された時のフォルダー名</summary>
    Public FolderSelected As String

    ''' <summary>[フォルダ選択]ボタンを選びキャンセルされた時True</summary>
    Public Canceled As Boolean

    ''' <summary>サブフォルダーを含ませるかどうか</summary>
    Public GetSubFold As Boolean

    ''' <summary>フォルダー検索時に検索されたフォルダを表示する</summary>
    Public SearchingFolder As String

    ''' <summary>フォルダー検索時に［キャンセル］ボタンが押された時True</summary>
    Public CancelSearch As Boolean

    ''' <summary>[手動選択 ]書き込み完了の時True</summary>
    Public SearchDone As Boolean

#End Region

#Region "[枠]"

#Region "フレーム実数"

    ''' <summary>[枠]タブで設定される枠の数</summary>
    Public FrameNum As Integer
    ''' <summary>[枠]タブで設定される枠の位置のテキストファイルが保存されているフォルダー</summary>
    Public FrameFolder As String
    ''' <summary>[枠]タブで設定される枠の位置のテキストファイルが保存されているフレームのファイル</summary>
    Public FrameFile As String

    ''' <summary>[枠]タブで設定される枠の保存されていたフレーム画像の幅</summary>
    Public FrameBmpW As Integer
    ''' <summary>[枠]タブで設定される枠の保存されていたフレーム画像の高さ</summary>
    Public FrameBmpH As Integer

    ''' <summary>画像をフレーム倍率にする係数</summary>
    Public FrWidthR As Single
    ''' <summary>画像をフレーム倍率にする係数</summary>
    Public FrHeightR As Single

    ''' <summary>[枠]タブで設定されるフレームの位置</summary>
    Public FrLeft As Integer
    ''' <summary>[枠]タブで設定されるフレームの位置</summary>
    Public FrTop As Integer
    ''' <summary>[枠]タブで設定されるフレームの幅</summary>
    Public FrWidth As Integer
    ''' <summary>[枠]タブで設定されるフレームの高さ</summary>
    Public FrHeight As Integer

    ''' <summary>[枠]タブで設定される内枠の幅</summary>
    Public FrInWidth As Integer
    ''' <summary>[枠]タブで設定される内枠の高さ</summary>
    Public FrInHeight As Integer

    ''' <summary>[枠]タブで設定される外枠の色</summary>
    Public FrOutTC As Color
    ''' <summary>[枠]タブで設定される内枠の色</summary>
    Public FrInTC As Color
    ''' <summary>[枠]タブで設定される枠の色のAutoの有無</summary>
    Public FrAutoTC As Boolean
    ''' <summary>[枠]タブで設定される枠の状態（フレームのたて位置）の数値</summary>
    Public TC As Integer

#Region "選択時に表示されるフレーム"

    ''' <summary>[枠]タブで選択される枠</summary>
    Public FrameRef As Boolean

#End Region

#End Region


    ''' <summary>[枠]タブで選択されたバックスタンドの色</summary>
    Public FBackColor As Color
    ''' <summary>[枠]タブで選択されたバックスタンドの画像</summary>
    Public FBackImage As String

    ''' <summary>[枠]タブでバックスタンドに色を設定する時True</summary>
    Public FBackSelectColor As Boolean


#Region "[枠]タブで選択されたサブフォルダー順で選択されたフォルダのフレーム"

    ''' <summary>[枠]タブで表示されたサブフォルダー順で選択されたフォルダのフレーム</summary>
    Public FrDrive As String
    ''' <summary>[枠]タブで表示されたサブフォルダー順で選択されたフォルダのフレーム</summary>
    Public FrDir As String

    ''' <summary>[枠] タブフレームに画像を表示するのをランダムに行う場合True</summary>
    Public FrRandom As Boolean

#End Region
#End Region 'FrameFile

#Region "[画像]"

    ''' <summary>[画像] 等倍　サイズ変更　長押しの制御</summary>
    Public JPG As Boolean
    ''' <summary>[画像] 等倍　サイズ変更　長押しの制御</summary>
    Public BMP As Boolean
    ''' <summary>[画像] 等倍　サイズ変更　長押しの制御</summary>
    Public PNG As Boolean
    ''' <summary>[画像] 等倍　サイズ変更　長押しの制御</summary>
    Public GIF As Boolean

    ''' <summary>[画像] 等倍　サイズ変更　長押しの制御</summary>
    Public ImageFile As String
    ''' <summary>[画像] 等倍　サイズ変更　長押しの制御</summary>
    Public ImageFileOld As String

    ''' <summary>[画像] タブで指定されたサブフォルダー内のフォルダーにある画像のファイル数からランダムで表示</summary>
    Public ImageCount As Integer

    ''' <summary>[画像] スイッチをオンにする時True</summary>
    Public Switch As Boolean

#Region "[前画像表示時] 前画像表示時5枚の配列"

    ''' <summary>[枚数変更時] 前media画像を書き込む時のカウント</summary>
    Public OldImageCountW As Integer

    ''' <summary>[枚数変更時] 前media画像を表示する時のカウント</summary>
    Public OldImageCountR As Integer


    ''' <summary>[枚数変更時] 前medIa表示を行ったか？フラグ</summary>
    Public OldImage As Boolean


    ''' <summary>[前画像表示時] 前画像表示時5枚の配列</summary>
    Public OldImageFile(6) As String

#End Region

#Region "[画像] WMP設定でフェードを行う時"

    ''' <summary>[画像] WMP設定でフェードを行う時、最後に表示された画の参照</summary>
    Public Refer As String

    ''' <summary>[画像] WMP設定でフェードを行う時True</summary>
    Public Fade As Boolean
    ''' <summary>[画像] WMP設定 フェードアウトする時True</summary>
    Public FadeOut As Boolean

    ''' <summary>[画像] WMP設定 フェードイン、フェードアウトをする時の画像を表示する間隔</summary>
    Public FadeInterval As Integer
    ''' <summary>[画像] WMP設定 フェードする時間</summary>
    Public FadeSpan As Integer
#End Region

#End Region 'Image

#Region "[スティック]"

    ''' <summary>枠付きウィンドウのタイトルバーと枠の高さ</summary>
    Public Const FrameH As Integer = 27
    ''' <summary>枠付きウィンドウの枠の幅</summary>
    Public Const FrameW As Integer = 8

    ''' <summary>[スティック] フォーム上に直接スティック枠を表示しサイズを変える時にユーザーが決めたピクチャーボックスのサイズ</summary>
    Public FSizeH As Integer, FSizeW As Integer

    ''' <summary>フォーム上に直接スティック枠を表示しサイズを変える時にユーザーが決めたフレームのサイズ、位置を表す変数</summary>
    Public DFrmH As Integer, DFrmW As Integer, DFrmT As Integer, DFrmL As Integer

#Region "新機能スティック"

    ''' <summary>新機能スティック種類選択</summary>
    Public SelectStick As Stick

    ''' <summary>新機能スティック　スティック選択時に表示されるフレームのテキストファイル名</summary>
    Public Pathname As String


    ''' <summary>[スティック] 残り時間なしの場合True</summary>
    Public TimeUp As Boolean

    ''' <summary>
    ''' Starts False like the other Boolean fields here, until some code sets it.
    ''' </summary>
    Public Ending As Boolean

#End Region

#Region "タイマー"

    ''' <summary>[タイマー] 表示を行う間隔 ミリ秒</summary>
    Public ChngTimer As Integer

    ''' <summary>[タイマー] リプレイ許可</summary>
    Public Replay As Boolean

    ''' <summary>[タイマー] 表示を終えた時</summary>
    Public Finish As Boolean

    ''' <summary>[タイマー] 終える時、ミュージックをかける時</summary>
    Public Ask As Boolean

#End Region

#End Region 'スティック

#Region "[ボタン]"

#Region " Main ボタン操作 "

    ''' <summary>[ボタン] 最初 SubStart Sub　が呼び出された時を感知</summary>
    Public First As Boolean

    ''' <summary>[ボタン] 一時停止</summary>
    Public Pause As Boolean


#End Region

#End Region 'ボタン

    ''' <summary>初期設定ファイル選択ダイアログ</summary>
    Public SelectInitFile As Boolean

#Region "[注釈]"

    ''' <summary>[注釈]</summary>
    Public PicMemo As String

#End Region


#End Region '共通関数

    ''' <summary>
    ''' frmStart's Start button copies its checkbox into this field. Closing that form any other way
    ''' leaves the field unchanged, so it stays False unless set elsewhere.
    ''' </summary>
    Public SkipWelcome As Boolean

#Region "NumPath"
    ''' <summary>
    ''' These Integer fields start at 0. Nothing here keeps them within the bounds of FolderContent,
    ''' FrContent or the other arrays, so range checks belong to the code that indexes with them.
    ''' </summary>
    Public NumPath As Integer
    Public FolderIndex As Integer
    Public ExtIndex As Integer
    Public k As Integer

    ''' <summary>
    ''' Each On flag is declared beside an Integer; they start as False and 0 until assigned.
    ''' </summary>
    Public StartFolderOn As Boolean
    Public StartFolderNum As Integer

    Public EndFolderOn As Boolean
    Public EndFolderNum As Integer

    ''' <summary>
    ''' One declaration creating four Integer fields, each starting at 0.
    ''' </summary>
    Public origW As Integer, origH As Integer, newW As Integer, newH As Integer

    ''' <summary>
    ''' All four are Single, which keeps about seven significant decimal digits, so a ratio such as
    ''' 4 / 3 is stored as roughly 1.333333.
    ''' </summary>
    Public aspectF As Single, aspectP As Single, aspectS As Single, aspectFr As Single
    Public L As Integer, T As Integer

#End Region

#End Region

End Module
