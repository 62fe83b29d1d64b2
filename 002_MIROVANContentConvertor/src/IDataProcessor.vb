' WCF service contract with one operation that takes a byte array and returns a byte array.
Imports System.ServiceModel

<ServiceContract()>
Public Interface IDataProcessor

	<OperationContract()>
	Function ProcessData(ByVal data As Byte()) As Byte()

End Interface
