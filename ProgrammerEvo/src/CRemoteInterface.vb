' Remote object whose lookup returns the same type string for every address.
Imports System.Runtime.Remoting

Public Class CRemoteInterface
    Inherits MarshalByRefObject

    Public Function GetTypeOfSystemFromIPAddress(ByVal ipaddress As String) As String
        Return "CE64"
    End Function
End Class
