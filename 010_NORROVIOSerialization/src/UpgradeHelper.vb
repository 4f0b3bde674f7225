Imports System.Reflection
Imports NORROVIO.Serialization.Extensions

Public Module UpgradeHelper
    ''' <summary>
    ''' Takes the previous version of a file/entity and puts all properties in the current/new version of this file/entity
    ''' </summary>
    ''' <typeparam name="T">Type of the previous version</typeparam>
    ''' <param name="currentVersion">Instance of the file/entity we want to fill in the information to</param>
    ''' <param name="previousVersion">Instance of the previous version file we want to fill the information from</param>
    ''' <remarks></remarks>
    Public Sub FillFromPreviousVersion(Of T)(currentVersion As Object, previousVersion As T)
        ' Names are matched case-insensitively, so ToDictionary throws ArgumentException if
        ' two properties of the current type differ only in case.
        Dim propDictCurrent = GetRelevantProperties(currentVersion.GetType()).ToDictionary(Function(prop) prop.Name, Function(prop) prop, StringComparer.OrdinalIgnoreCase)
        Dim getValuePrevious = Function(propertyInfo As PropertyInfo) propertyInfo.GetValue(previousVersion)

        ' Uses the runtime type of previousVersion, not T, so derived properties are copied
        ' even when T is Object.
        For Each propPrevious In GetRelevantProperties(previousVersion.GetType())
            Dim propCurrent As PropertyInfo = Nothing

            'Make sure that some kind of property with a matching name exists in the current version
            If Not propDictCurrent.TryGetValue(propPrevious.Name, propCurrent) Then
                Continue For
            End If

            'Handle the case that the current version property is an object of type IUpgradableEntity
            If GetType(IUpgradableEntity).IsAssignableFrom(propCurrent.PropertyType) Then
                Dim newValue As IUpgradableEntity = GetDestinationInstance(propCurrent.PropertyType, propPrevious.PropertyType, getValuePrevious(propPrevious))

                'Only overwrite the existing value if the upgrade returned a new instance
                'This makes sure that we don't overwrite an object with Nothing
                If newValue IsNot Nothing Then
                    propCurrent.SetValue(currentVersion, newValue)
                End If

            ElseIf IsSupportedList(propCurrent.PropertyType) AndAlso IsSupportedList(propPrevious.PropertyType) Then
                Dim sourceList = CType(getValuePrevious(propPrevious), IList)

                'Only handle non empty lists
                If sourceList Is Nothing OrElse sourceList.Count = 0 Then
                    Continue For
                End If

                ' Only lists whose element type is an IUpgradableEntity are replaced. Lists of
                ' other element types are left unchanged.
                SetDestinationListInstance(sourceList, currentVersion, propCurrent)

            ElseIf propCurrent.PropertyType Is propPrevious.PropertyType Then
                propCurrent.SetValue(currentVersion, getValuePrevious(propPrevious))

            Else
                'Only a non nullable value can be assigned to a nullable property of the same scalar type
                Dim underlyingTypePrevious As Type = Nothing
                Dim isNullablePrevious As Boolean = TryGetNullableUnderlyingType(propPrevious.PropertyType, underlyingTypePrevious)
                Dim underlyingTypeCurrent As Type = Nothing
                Dim isNullableCurrent As Boolean = TryGetNullableUnderlyingType(propCurrent.PropertyType, underlyingTypeCurrent)

                ' Integer to Integer? is copied. Integer? to Integer, or any other type
                ' mismatch, is skipped without error.
                If Not isNullablePrevious AndAlso isNullableCurrent AndAlso underlyingTypeCurrent Is propPrevious.PropertyType Then
                    propCurrent.SetValue(currentVersion, getValuePrevious(propPrevious))
                End If
            End If
        Next
    End Sub

    Private Sub SetDestinationListInstance(sourceList As IList, destinationParent As Object, destinationTypeProperty As PropertyInfo)
        Dim destinationPropertyElementType As Type = destinationTypeProperty.PropertyType.GetGenericArguments()(0)

        'Handle the case that list items derive from IUpgradableEntity
        If GetType(IUpgradableEntity).IsAssignableFrom(destinationPropertyElementType) Then
            ' The destination property always gets a new list, replacing any list the current
            ' instance already had.
            Dim resultList As IList = Activator.CreateInstance(destinationTypeProperty.PropertyType)

            For Each sourceElement In sourceList
                'Try to get an instance of the destination type
                Dim destinationInstance As IUpgradableEntity = GetDestinationInstance(destinationPropertyElementType, sourceElement?.GetType(), sourceElement)
                ' Unmatched or null elements are added as Nothing, so the result has the same
                ' count and order as the source.
                resultList.Add(destinationInstance)
            Next

            destinationTypeProperty.SetValue(destinationParent, resultList)
        End If
    End Sub

    ''' <summary>
    ''' Returns the first candidate whose previous entity type equals the source value's runtime
    ''' type or the declared source type.
    ''' </summary>
    Private Function GetDestinationInstance(destinationType As Type, sourceValuePropertyType As Type, sourceValue As Object) As IUpgradableEntity
        If sourceValue Is Nothing Then
            Return Nothing
        End If

        Dim possibleDestinationTypeList As IEnumerable(Of Type)

        'Handle the destination type being abstract, iterate over sub classes
        If destinationType.IsAbstract Then
            possibleDestinationTypeList = destinationType.GetSubclassTypes(Nothing)
        Else
            possibleDestinationTypeList = {destinationType}
        End If

        'Value is a reference to the original instance which should be assigned to the current
        Dim sourceValueType As Type = sourceValue.GetType()

        ' Select is lazy, so candidates are created only until one matches. Each candidate
        ' needs a parameterless constructor and must implement IUpgradableEntity, or this
        ' throws.
        For Each upgradableEntity As IUpgradableEntity In possibleDestinationTypeList.Select(Function(type) CType(Activator.CreateInstance(type), IUpgradableEntity))
            'Check if the upgradable instance has a concrete representation of its previous version type which can hold the corresponding values
            Dim destinationSourceType As Type = upgradableEntity.GetPreviousEntityType()

            ' This compares exact type identity, not assignability. For list elements both
            ' arguments are the runtime type, so only an exact match counts.
            If destinationSourceType Is sourceValueType OrElse destinationSourceType Is sourceValuePropertyType Then
                'Pass the source instance to the destination instance
                upgradableEntity.FillFromPreviousVersion(sourceValue)
                Return upgradableEntity
            End If
        Next

        'No matching type was found, no instance was upgraded
        Return Nothing
    End Function


    Private Function IsSupportedList(type As Type) As Boolean
        ' Only List(Of T) counts. Arrays and other collections fall through to the same-type
        ' assignment.
        Return type.IsGenericType AndAlso type.GetGenericTypeDefinition() Is GetType(List(Of ))
    End Function

    ''' <summary>
    ''' Checks if the given type is an instance of Nullable(Of T)
    ''' </summary>
    ''' <param name="type"></param>
    '''<param name="underlyingType">Contains the scalar type of the Nullable type if <paramref name="type"/> is Nullable, otherwise Nothing</param>
    ''' <returns>True if <paramref name="type"></paramref> is Nullable, False otherwise</returns>
    ''' <remarks></remarks>
    Private Function TryGetNullableUnderlyingType(type As Type, ByRef underlyingType As Type) As Boolean
        If Not type.IsGenericType Then
            underlyingType = Nothing
            Return False
        Else
            underlyingType = Nullable.GetUnderlyingType(type)
            Return underlyingType IsNot Nothing
        End If
    End Function

    Private Iterator Function GetRelevantProperties(type As Type) As IEnumerable(Of PropertyInfo)
        For Each propertyInfo In type.GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.GetProperty Or BindingFlags.SetProperty)
            'Ignore some default properties
            If propertyInfo.Name.Equals("ModelVersion") OrElse propertyInfo.Name.Equals("FileVersion") OrElse propertyInfo.GetSetMethod(False) Is Nothing Then
                Continue For
            End If
            Yield propertyInfo
        Next
    End Function
End Module
