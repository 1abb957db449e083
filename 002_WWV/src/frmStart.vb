' Start form whose Start button copies the skip-welcome checkbox into the shared SkipWelcome field
' and then closes the form.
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

Public Class frmStart

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Closing the form any other way skips this assignment.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        '起動

        SkipWelcome = cboxSkipWelcome.Checked

        Me.Close() 'スタートフォーム を閉じる。


    End Sub

End Class
