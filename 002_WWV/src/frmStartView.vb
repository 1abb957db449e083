' Start form with a single button that only closes it; unlike frmStart, it writes no shared state.
Option Strict Off
Option Explicit On 

Imports System.Drawing.Drawing2D
Imports System.Math
Imports JSLib00.clsSettei
Imports SoldeDex.clsCalendar
Imports JSLib02.GrpFunc
Imports JSLib02.ObjFileFunc
Imports JSLib02.Registry
Imports JSLib03

Public Class frmStartView

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        '初期化処理

    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        '閉じる

        Me.Close() 'スタートフォーム を閉じる。


    End Sub

End Class
