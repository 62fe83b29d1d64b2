' Declares a WCF service contract whose single operation takes a byte array and returns a byte
' array.
Option Strict On
Option Explicit On

<System.ServiceModel.ServiceContract()> _
Public Interface IDataService

    <System.ServiceModel.OperationContract()> _
    Function Transform(ByVal data() As Byte) As Byte()

End Interface
