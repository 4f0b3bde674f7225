' Checksum contract over raw data: stored and calculated checksum, validity, a salting switch, and
' the raw data with its checksum.
Namespace Utility.CheckSum

  Public Interface ICheckSum

    ReadOnly Property RawData As String

    ReadOnly Property CheckSum As String

    ReadOnly Property IsValid As Boolean

    Property SaltedCheckSum As Boolean

    Function GetCalculatedCheckSumFromRawData() As String

    Function GetRawDataWithCheckSum() As String

  End Interface

End Namespace
