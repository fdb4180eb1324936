'----------------------------------------------------------------------------------------------------
'　インターフェース定義：VIDファイル格納パスセットを持つオブジェクトです。
'----------------------------------------------------------------------------------------------------
Public Interface IVidFilePathSet
    ''' <summary>
    ''' Returns the VID file storage path set held by the implementing object.
    ''' </summary>
    ReadOnly Property VidFilePathSet() As CVidFilePathSet
End Interface
