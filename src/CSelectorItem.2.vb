Imports System.Text

''' <summary>
''' 数値項目
''' </summary>
''' <remarks></remarks>
Public Class CSelectorNumberItem
    Inherits CSelectorItem

    ''' <summary>
    ''' Setters store values as given, so callers must keep Min &lt;= InitialValue &lt;= Max
    ''' themselves. The defaults give a range of 0 to 100 that starts at 0.
    ''' </summary>
    Private mMin As Integer = 0
    Private mMax As Integer = 100
    Private mInitialValue As Integer = 0
    ''' <summary>
    ''' Empty by default. It is only used when the Number value is shown as a label.
    ''' </summary>
    Private mFormat As String = ""

    ''' <summary>
    ''' 項目の種類
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property ItemType() As CSelectorItem.ESelectorItemType
        Get
            Return CSelectorItem.ESelectorItemType.Number
        End Get
    End Property

    ''' <summary>
    ''' 最小値
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Min() As Integer
        Get
            Return mMin
        End Get
        Set(value As Integer)
            mMin = value
        End Set
    End Property

    ''' <summary>
    ''' 最大値
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Max() As Integer
        Get
            Return mMax
        End Get
        Set(value As Integer)
            mMax = value
        End Set
    End Property

    ''' <summary>
    ''' 初期値
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property InitialValue() As Integer
        Get
            Return mInitialValue
        End Get
        Set(value As Integer)
            mInitialValue = value
        End Set
    End Property

    ''' <summary>
    ''' Format文字列
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Numberのラベル表示時に使用します。</remarks>
    Public Property Format() As String
        Get
            Return mFormat
        End Get
        Set(value As String)
            mFormat = value
        End Set
    End Property

    ''' <summary>
    ''' クローンを作成します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Clone() As CSelectorItem
        ' Copies the base fields and then this class's fields one by one. A field added to this
        ' class must also be added here and in ToString, or clones will silently fall back to the
        ' default.
        Dim newItem As New CSelectorNumberItem
        With newItem
            .Use = Use
            .ID = ID
            .Name = Name
            .AutoHeight = AutoHeight
            .Height = Height
            .Min = mMin
            .Max = mMax
            .InitialValue = mInitialValue
            .Format = mFormat
        End With
        Return newItem
    End Function

    ''' <summary>
    ''' 文字列を返す。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        ' Produces one Key=Value line per property, with the base fields first and then the
        ' type-specific ones.
        Dim s As New StringBuilder
        s.AppendLine(String.Format("Use={0}", Use))
        s.AppendLine(String.Format("ID={0}", ID))
        s.AppendLine(String.Format("Name={0}", Name))
        s.AppendLine(String.Format("AutoHeight={0}", AutoHeight))
        s.AppendLine(String.Format("Height={0}", Height))
        s.AppendLine(String.Format("Type={0}", ItemType.ToString))
        s.AppendLine(String.Format("Min={0}", mMin))
        s.AppendLine(String.Format("Max={0}", mMax))
        s.AppendLine(String.Format("InitialValue={0}", mInitialValue))
        s.AppendLine(String.Format("Format={0}", mFormat))

        Return s.ToString
    End Function

End Class

''' <summary>
''' スイッチ項目
''' </summary>
''' <remarks></remarks>
Public Class CSelectorSwitchItem
    Inherits CSelectorItem

    Private mOnBackColor As Color = Color.Yellow
    Private mOnForeColor As Color = Color.Black
    Private mOffBackColor As Color = Color.DarkGray
    Private mOffForeColor As Color = Color.Black
    ''' <summary>
    ''' Display texts for the switch. TextList exposes this live list, while GetTextList and
    ''' SetTextList work on copies.
    ''' </summary>
    Private mTextList As New List(Of String)

    ''' <summary>
    ''' 項目の種類を返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns>項目の種類</returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property ItemType() As CSelectorItem.ESelectorItemType
        Get
            Return CSelectorItem.ESelectorItemType.Switch
        End Get
    End Property

    ''' <summary>
    ''' Onの場合の背景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OnBackColor() As Color
        Get
            Return mOnBackColor
        End Get
        Set(value As Color)
            mOnBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Onの場合の前景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OnForeColor() As Color
        Get
            Return mOnForeColor
        End Get
        Set(value As Color)
            mOnForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' Offの場合の背景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OffBackColor() As Color
        Get
            Return mOffBackColor
        End Get
        Set(value As Color)
            mOffBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Offの場合の前景色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property OffForeColor() As Color
        Get
            Return mOffForeColor
        End Get
        Set(value As Color)
            mOffForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' 表示テキストのコレクション
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property TextList() As List(Of String)
        Get
            ' Returns the list itself, so changes made through it change this item and every
            ' holder of the reference.
            Return mTextList
        End Get
    End Property
    ''' <summary>
    ''' 表示テキストのコレクションのコピーを返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTextList() As List(Of String)
        Dim newList As New List(Of String)
        For Each s As String In mTextList
            newList.Add(s)
        Next
        Return newList
    End Function
    ''' <summary>
    ''' 表示テキストのコレクションをコピーします。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Sub SetTextList(ByVal textList As List(Of String))
        ' The list is cleared before the argument is read. Passing this item's own TextList
        ' therefore leaves it empty, and passing Nothing throws after the contents are already
        ' gone.
        mTextList.Clear()
        For Each s As String In textList
            mTextList.Add(s)
        Next
    End Sub

    ''' <summary>
    ''' クローンを作成します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Clone() As CSelectorItem
        Dim newItem As New CSelectorSwitchItem
        With newItem
            .Use = Use
            .ID = ID
            .Name = Name
            .AutoHeight = AutoHeight
            .Height = Height
            .OnBackColor = mOnBackColor
            .OnForeColor = mOnForeColor
            .OffBackColor = mOffBackColor
            .OffForeColor = mOffForeColor
            ' Copies the strings into the new item's own list, so editing the clone's texts does
            ' not touch the original.
            .SetTextList(GetTextList)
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
        s.AppendLine(String.Format("OnBackColor={0}", mOnBackColor))
        s.AppendLine(String.Format("OnForeColor={0}", mOnForeColor))
        s.AppendLine(String.Format("OffBackColor={0}", mOffBackColor))
        s.AppendLine(String.Format("OffForeColor={0}", mOffForeColor))
        Dim count As Integer = mTextList.Count
        s.AppendLine(String.Format("TextList.Count={0}", mTextList.Count))

        Return s.ToString
    End Function

End Class

''' <summary>
''' テキストファイル設定項目
''' </summary>
''' <remarks></remarks>
Public Class CSelectorTextFileItem
    Inherits CSelectorItem
    Implements IVidFilePathSet

    ''' <summary>
    ''' Created once with an empty path and exposed read-only. Callers change its properties rather
    ''' than replace the object.
    ''' </summary>
    Private mVidFilePathSet As New CVidFilePathSet("")
    Private mUseOpenButton As Boolean = False

    ''' <summary>
    ''' 項目の種類を返します。
    ''' </summary>
    ''' <value></value>
    ''' <returns>項目の種類</returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property ItemType() As CSelectorItem.ESelectorItemType
        Get
            Return CSelectorItem.ESelectorItemType.TextFile
        End Get
    End Property

    ''' <summary>
    ''' ファイルパスセット
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property VidFilePathSet() As CVidFilePathSet Implements IVidFilePathSet.VidFilePathSet
        Get
            Return mVidFilePathSet
        End Get
    End Property

    ''' <summary>
    ''' Openボタンを使用するかどうかを取得または設定します。
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property UseOpenButton() As Boolean
        Get
            Return mUseOpenButton
        End Get
        Set(value As Boolean)
            mUseOpenButton = value
        End Set
    End Property

    ''' <summary>
    ''' クローンを作成します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Clone() As CSelectorItem
        Dim newItem As New CSelectorTextFileItem
        With newItem
            .Use = Use
            .ID = ID
            .Name = Name
            .AutoHeight = AutoHeight
            .Height = Height
            ' Copies the two path parts into the clone's own path set instead of sharing this
            ' instance.
            .VidFilePathSet.FolderPath = VidFilePathSet.FolderPath
            .VidFilePathSet.VidFileName = VidFilePathSet.VidFileName
            .UseOpenButton = UseOpenButton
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
        s.AppendLine(String.Format("FolderPath={0}", VidFilePathSet.FolderPath))
        s.AppendLine(String.Format("VidFileName={0}", VidFilePathSet.VidFileName))
        s.AppendLine(String.Format("UseOpenButton={0}", UseOpenButton))

        Return s.ToString
    End Function

End Class

''' <summary>
''' 文字列設定項目
''' </summary>
''' <remarks></remarks>
Public Class CSelectorTextItem
    Inherits CSelectorItem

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
        ' Id and name go to the base constructor. The parameterless constructor is the one Clone
        ' uses before copying each field.
        MyBase.New(id, name)
    End Sub

    ''' <summary>
    ''' クローンを作成します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function Clone() As CSelectorItem
        ' UseEditButton is the only field of this type, so the clone carries the base fields plus
        ' that flag.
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
        s.AppendLine(String.Format("UseEditButton={0}", mUseEditButton))

        Return s.ToString
    End Function

End Class
