' Lists the states a message network server can be in.
Namespace MessageNetwork
Public Enum EServerState
    ''' <summary>
    ''' None is zero, so it is the value of any uninitialized variable of this enum.
    ''' </summary>
    None
    Listening
    Stopped
End Enum
End Namespace
