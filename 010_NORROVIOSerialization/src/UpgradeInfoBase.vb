Public MustInherit Class UpgradeInfoBase
    Implements IUpgradeInfo

    Public MustOverride ReadOnly Property ModelVersion As Double _
        Implements IUpgradeInfo.ModelVersion

    ''' <summary>
    ''' Property that is used to define if the Enums should be serialized as <see cref="String"/> or as <see cref="Long"/>.
    ''' When saving a file in V5 we should always use Strings.
    ''' But as long as we are not able to break the V4 file format because of some unknown customer calculation system depending on
    ''' those Fortran Model.mdxml files, loading V5 files in V4 must be possible using the old Long Enums.
    ''' As soon as planlink no longer can handle the old file format, we can switch to always saving Strings.
    ''' </summary>
    ''' Caution: Get Property is called in the EnableNovaXmlSerializer(Of T) Attribute (The Enums as Strings is used there to decide if the String or Long Overload of the Enum is used)
    ''' <returns>True if Enums should be serialized as String, False if as Long.</returns>
    Public Overridable ReadOnly Property EnumsAsString As Boolean Implements IUpgradeInfo.EnumsAsString
        Get
            ' False means enums are written as numeric values. Subclasses return True to write
            ' member names.
            Return False
        End Get
    End Property
End Class
