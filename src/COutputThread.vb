' Runs a background loop that every 100 ms offers the selector table to each output item in order,
' writes each item that reports a due update and raises OutputLog for it. Polling idles while the
' config's output flag is off, and Stop ends it and clears the table.
Option Strict On

Imports System.Threading


Public Class COutputThread
    Inherits CThreadBase


#Region "イベントの定義"
    Public Event OutputLog(ByVal sender As Object, ByVal e As CThreadBase.MessageEventArgs)
    Protected Overridable Sub OnOutputLog(ByVal e As CThreadBase.MessageEventArgs)
        RaiseEvent OutputLog(Me, e)
    End Sub
#End Region


    Private mConfig As CConfig
    Private mSelectorTable As SelectorTable

    Private mOutputItemList As New List(Of COutputItem)


#Region "生成処理"
    Public Sub New(ByVal config As CConfig, _
        ByVal selectorTable As SelectorTable)

        MyBase.New()
        mConfig = config
        mSelectorTable = selectorTable
    End Sub

    Public Sub SetOutputItemList(ByVal outputItemList As List(Of COutputItem))
        ' Keeps the caller's list itself, not a copy.
        mOutputItemList = outputItemList
    End Sub

    Public Overrides Sub [Stop]()
        MyBase.Stop()
        mSelectorTable = Nothing
    End Sub
#End Region


#Region "スレッド処理"
    Protected Overrides Sub Action()
        While StopFlag = False
            Thread.Sleep(100)

            If mConfig.Safety.OutputFlag = False Then
                Continue While
            End If

            ' Read once into a local so a Stop clearing the field mid-pass cannot hand Nothing to
            ' the items.
            Dim table As SelectorTable = mSelectorTable
            If table Is Nothing Then
                Continue While
            End If

            For Each item As COutputItem In mOutputItemList
                If item.UpdateValue(table) = True Then
                    item.Output(table)
                    Me.OnOutputLog(New MessageEventArgs( _
                        String.Format("出力「{0}」を実行", item.Name)))
                End If
            Next item
        End While
    End Sub
#End Region

End Class
