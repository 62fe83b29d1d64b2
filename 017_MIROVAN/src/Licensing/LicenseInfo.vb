' Gathers licensing constants, registry value names, fixed-length record layouts and module-wide
' license state in one place; the shown code only declares them and never reads, writes or checks
' anything. Because the members live in a module, every field is shared program-wide, so code that
' sets a cache or flag changes it for all readers. The Object caches start as Nothing and the
' Boolean flags as False until assigned.
Namespace Licensing
	Partial Module LicenseInfo
		Public Const PublisherId As String = "YOUR_PUBLISHER_ID"
		Public Const ProductName As String = "eSellerateControl.365"
		Public Const KeyLength As Short = 15
		Public Const IsEnabled As Boolean = True

		''' <summary>
		''' Fixed at 32767, the upper bound of Short.
		''' </summary>
		Private Const MaxCounterValue As Short = Short.MaxValue
		Private Const KeySegment1 As String = "KEY_SEGMENT_1"
		Private Const KeySegment2 As String = "KEY_SEGMENT_2"
		Private Const KeySegment3 As String = "KEY_SEGMENT_3"
		Private Const KeySegment4 As String = "KEY_SEGMENT_4"
		Private Const KeySegment5 As String = "KEY_SEGMENT_5"
		Private Const KeySegment6 As String = "KEY_SEGMENT_6"
		Private Const KeySegment7 As String = "KEY_SEGMENT_7"
		Private Const KeySegment8 As String = "KEY_SEGMENT_8"
		Private Const KeySegment9 As String = "KEY_SEGMENT_9"
		'REGISTRY ENTRIES
		Private Const RegistrySection As String = "Licensing"
		Private Const RegLicenseGuid As String = "License GUID"
		Private Const RegProductGuid As String = "License Product GUID"
		Private Const RegLicenseUser As String = "License User"
		Private Const RegLicenseType As String = "License Type"
		Private Const RegLicenseReference As String = "License Reference"
		Private Const RegLicenseIssued As String = "License Issued"
		Private Const RegLicenseDuration As String = "License Duration"
		Private Const RegLicenseValidation As String = "License Validation"
		Private Const RegLicenseSilent As String = "License Silent"

		''' <summary>
		''' VBFixedString sets the width only for VB file I/O such as FilePut, FileGet and Len;
		''' assigning the field in code neither pads nor cuts it to 2048.
		''' </summary>
		Public Structure LicenseBuffer
			<VBFixedString(2048)> Public Buffer As String
		End Structure

		''' <summary>
		''' Written with fixed-length file I/O, a record spans 862 characters
		''' (50+100+50+100+50+512).
		''' </summary>
		Public Structure LicenseRecord
			<VBFixedString(50)> Public LicenseGuid As String
			<VBFixedString(100)> Public ProductGuid As String
			<VBFixedString(50)> Public UserName As String
			<VBFixedString(100)> Public LicenseType As String
			<VBFixedString(50)> Public Reference As String
			<VBFixedString(512)> Public Notes As String
		End Structure


		''' <summary>
		''' Each cache is typed Object, so it can hold any value, and readers must convert it before
		''' use.
		''' </summary>
		Public LicenseKeyCache As Object
		Public LicenseStateCache As Object
		Public LicenseUserCache As Object
		Public LicenseTypeCache As Object
		Public LicenseDateCache As Object
		Public LicenseReferenceCache As Object
		Public LicenseDurationCache As Object
		Public LicenseValidationCache As Object
		Public LicenseSilentCache As Object
		Public LicenseGuidCache As Object
		Public ProductGuidCache As Object
		Public UserNameCache As Object
		Public ReferenceCodeCache As Object
		Public IsLicenseChecked As Boolean
		Public IsLicenseRevoked As Boolean = False
		Public LicenseStatusCache As Object
		Public IsLicenseExpired As Boolean
		Public IsLicenseRenewable As Boolean
		Public IsLicenseTrial As Boolean
		Public IsLicenseShared As Boolean
		Public CurrentLicense As LicenseState
		''' <summary>
		''' Only the string members have a declared width; the Date, Double, Short and Boolean
		''' fields keep their normal sizes.
		''' </summary>
		Public Structure LicenseDetails
			<VBFixedString(100)> Public ProductTitle As String
			<VBFixedString(100)> Public LicenseUser As String
			<VBFixedString(50)> Public LicenseKind As String
			<VBFixedString(50)> Public ReferenceNumber As String
			<VBFixedString(50)> Public LicenseKey As String
			Public IssuedDate As Date
			Public DurationDays As Double
			Public ValidationLevel As Short
			Public IsSilent As Boolean
			<VBFixedString(512)> Public Details As String
		End Structure
		Public IsLicenseLocked As Boolean
		Public LicenseOwner As Object
		Public LicenseSignature As Object
		Public LicenseCounter As Object
		Public LicenseSerial As Object
		Public ExpirationDate As Date
		Public Version As Double
		Public Revision As Short
		Public IsLicenseSynced As Boolean
		Public LicenseNotes As Object
		Public LicenseSource As Object
		Public IsLicenseCached As Boolean
		Public IsLicenseExported As Boolean
		Public LicenseChecksum As Object
		Public IsLicenseImported As Boolean
		Public LicenseMetadata As Object
		Public LicenseExtra As Object
		Public IsLicenseFlagged As Boolean

	End Module
End Namespace
