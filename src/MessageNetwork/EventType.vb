' Declares the handler signatures for received-data events and server events.
Namespace MessageNetwork
Public Delegate Sub ReceivedDataEventHandler(ByVal sender As Object, ByVal e As ReceivedDataEventArgs)

Public Delegate Sub ServerEventHandler(ByVal sender As Object, ByVal e As ServerEventArgs)
End Namespace
