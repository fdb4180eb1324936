' Describes a selector item holding a string setting, with a flag for offering an edit button.
' Apart from the base settings, that flag is its only state; Clone copies it and ToString writes
' it as the last line. Items can be created empty or with an ID and name passed to the base
' constructor.
Imports System.Text

''' <summary>
''' 文字列設定項目
''' </summary>
''' <remarks></remarks>
Public Class CSelectorTextItem
    Inherits CSelectorItem

    ''' <summary>
    ''' Off by default until set.
    ''' </summary>
    Private mUseEditButton As Boolean = False

    ''' <summary>
    ''' 項目の種類を返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns>項目の種類</returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property ItemType() As CSelectorItem.ESelectorItemType
        Get
            Return CSelectorItem.ESelectorItemType.Text
        End Get
    End Property

    ''' <summary>
    ''' 編集ボタンを利用するかを取得または設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UseEditButton() As Boolean
        Get
            Return mUseEditButton
        End Get
        Set(value As Boolean)
            mUseEditButton = value
        End Set
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(id As String, name As String)
        ' Unlike the empty constructor, this one gives ID and name to the base class at
        ' construction time.
        MyBase.New(id, name)
    End Sub

    ''' <summary>
    ''' クローンを作成します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Clone() As CSelectorItem
        ' Builds the copy through the parameterless constructor and sets ID and Name afterwards
        ' through their properties.
        Dim newItem As New CSelectorTextItem
        With newItem
            .Use = Use
            .ID = ID
            .Name = Name
            .AutoHeight = AutoHeight
            .Height = Height
            .UseEditButton = UseEditButton
        End With
        Return newItem
    End Function

    ''' <summary>
    ''' 文字列を返す。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        Dim s As New StringBuilder
        s.AppendLine(String.Format("Use={0}", Use))
        s.AppendLine(String.Format("ID={0}", ID))
        s.AppendLine(String.Format("Name={0}", Name))
        s.AppendLine(String.Format("AutoHeight={0}", AutoHeight))
        s.AppendLine(String.Format("Height={0}", Height))
        s.AppendLine(String.Format("Type={0}", ItemType.ToString))
        ' Last line of the output; with the default flag it reads UseEditButton=False.
        s.AppendLine(String.Format("UseEditButton={0}", mUseEditButton))

        Return s.ToString
    End Function

End Class
