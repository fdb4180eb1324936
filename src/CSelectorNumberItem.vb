' Describes a selector item of integer kind, holding a lower bound, an upper bound, a starting
' value and a format string used when the number is shown as a label. The item type is fixed by
' the ItemType override, and the shared settings Use, ID, Name, AutoHeight and Height come from
' CSelectorItem. Clone and ToString both handle the base settings first and then the four fields
' of this class, so a field added here must be added to both.
Imports System.Text

''' <summary>
''' 数値項目
''' </summary>
''' <remarks></remarks>
Public Class CSelectorNumberItem
    Inherits CSelectorItem

    ''' <summary>
    ''' Bounds default to 0 and 100 and the start value to 0; each setter stores whatever value is
    ''' passed.
    ''' </summary>
    Private mMin As Integer = 0
    Private mMax As Integer = 100
    Private mInitialValue As Integer = 0
    ''' <summary>
    ''' Empty by default; this class only stores, copies and prints it.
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
            ' The same constant for every instance, so Clone has no need to copy it.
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
        ' The four fields of this class are Integers and a String, so changing them on the copy
        ' later does not affect the original.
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
        ' Produces one Key=Value line per setting, each ending in a newline; with default values
        ' the lines for the bounds and start value read Min=0, Max=100 and InitialValue=0.
        Dim s As New StringBuilder
        s.AppendLine(String.Format("Use={0}", Use))
        s.AppendLine(String.Format("ID={0}", ID))
        s.AppendLine(String.Format("Name={0}", Name))
        s.AppendLine(String.Format("AutoHeight={0}", AutoHeight))
        s.AppendLine(String.Format("Height={0}", Height))
        ' Writes the enum member name, which here is Number.
        s.AppendLine(String.Format("Type={0}", ItemType.ToString))
        s.AppendLine(String.Format("Min={0}", mMin))
        s.AppendLine(String.Format("Max={0}", mMax))
        s.AppendLine(String.Format("InitialValue={0}", mInitialValue))
        s.AppendLine(String.Format("Format={0}", mFormat))

        Return s.ToString
    End Function

End Class
