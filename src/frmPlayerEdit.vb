''' <summary>プレイヤー編集フォーム</summary>
Public Class frmPlayerEdit

    ''' <summary>
    ''' Supplies the row IDs for the grid; DataSave routes each row back to the player by comparing
    ''' its first cell with these IDs.
    ''' </summary>
    Private mPlayerItems As CPlayerItems
    Private mPlayer As CPlayer

    ''' <summary>編集したプレイヤー情報を取得します。</summary>
    Public ReadOnly Property Player() As CPlayer
        Get
            Return Me.mPlayer
        End Get
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal playerItems As CPlayerItems, ByVal player As CPlayer)
        MyBase.New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mPlayerItems = playerItems
        ' The player is edited in place, so the Player property returns the same object that was
        ' passed in.
        mPlayer = player
    End Sub

    ''' <summary>コントロール初期化</summary>
    Protected Overrides Sub InitControls()
    End Sub

    ''' <summary>コントロールにデータ設定</summary>
    Protected Overrides Sub DataView()
        With Me.dg
            ' Clearing first keeps a repeated DataView from adding the rows twice.
            .Rows.Clear()
            .Rows.Add(mPlayerItems.NameID, mPlayer.Name)
            ' The "#" format shows 0 as an empty cell, while 12 shows as "12".
            .Rows.Add(mPlayerItems.NoID, mPlayer.No.ToString("#"))
            .Rows.Add(mPlayerItems.KeywordsID, mPlayer.Keywords)
            .Rows.Add(mPlayerItems.GroupsID, mPlayer.Groups)
            ' The extra rows follow the four fixed rows, in the order of AdditionalIDList.
            For Each key As String In mPlayerItems.AdditionalIDList
                .Rows.Add(key, mPlayer.AdditionalData(key))
            Next key
        End With
        ' Row 0 is always the name row, so the cursor starts on the name value.
        Me.dg.CurrentCell = Me.dg.Rows(0).Cells(1)
    End Sub

    ''' <summary>データのチェック</summary>
    Protected Overrides Function DataCheck() As String
        Return ""
    End Function

    ''' <summary>データの保存</summary>
    Protected Overrides Sub DataSave()
        With Me.dg
            For Each row As DataGridViewRow In .Rows
                ' Appending "" turns a Nothing cell into an empty string.
                Dim id As String = CStr(row.Cells(0).Value) & ""
                Dim value As String = CStr(row.Cells(1).Value) & ""
                Select Case id
                    Case Me.mPlayerItems.NameID
                        Me.mPlayer.Name = value
                    Case Me.mPlayerItems.NoID
                        ' Full-width digits are narrowed before parsing, so "１２" becomes "12" and
                        ' then 12.
                        value = StrConv(value, VbStrConv.Narrow)
                        Dim no As Integer
                        ' Empty or non-numeric input saves 0, which DataView then shows as blank.
                        If Not Integer.TryParse(value, no) Then no = 0
                        Me.mPlayer.No = no
                    Case Me.mPlayerItems.KeywordsID
                        Me.mPlayer.Keywords = value
                    Case Me.mPlayerItems.GroupsID
                        Me.mPlayer.Groups = value
                    ' Any row whose ID is not one of the four fixed IDs is stored under that ID as
                    ' additional data.
                    Case Else
                        Me.mPlayer.AdditionalData(id) = value
                End Select
            Next row
        End With
    End Sub

    ''' <summary>セルの編集内容を即時にコミットします。</summary>
    Private Sub dg_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dg.CurrentCellDirtyStateChanged
        If Me.dg Is Nothing Then Return
        If Me.dg.CurrentCell Is Nothing Then Return
        ' １クリックで編集するためのコミット方法
        Me.dg.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>データグリッドからフォーカスが離れ時に選択を解除します。</summary>
    Private Sub dg_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles dg.Leave
        Me.dg.ClearSelection()
    End Sub

End Class
