' Edits an element tree in place around one current element, Location, which every member reads.
' Public operations add, insert, replace, wrap, move, detach or reorder elements by editing
' Members lists directly and setting each moved element's Parent. String overloads build the
' element with Location.[New](), then call the element overload. When Location has no Parent,
' Insert keeps Location as the root and adds a serialized copy of it as a child to serve as the
' reference point. Location must be set before any call.
Namespace DOM
    <Serializable()> _
    Public Class Editor

        ''' <summary>
        ''' Before to Last take the values 0 to 3; a relative place is passed as
        ''' InsertPosition.Relative plus a signed offset from Location's index, e.g.
        ''' CType(InsertPosition.Relative + 2, InsertPosition).
        ''' </summary>
        Public enum InsertPosition
            Before
            After
            First
            Last
            Relative = 1000
        end enum


#Region "Objekt-Variablen"
        ''' <summary>
        ''' Besides the Location setter, only Envelope reassigns this field.
        ''' </summary>
        Private mobjLocation as IElement
#End Region

#Region "Properties"
        public Property Location() as IElement
            Get
                Return mobjLocation
            End Get
            Set(ByVal Value as IElement)
                mobjLocation = Value
            End Set
        End Property
#End Region

#Region "Methoden"
        ''' <summary>
        ''' An omitted or Nothing argument selects Location's Members; Sort, Append and Replace
        ''' change the returned list in place.
        ''' </summary>
        Private Function GetChildren(Optional ByRef objElement as IElement = Nothing) as ArrayList
            If objElement Is Nothing Then
                Return mobjLocation.Members
            Else
                Return objElement.Members
            End If
        End Function


        ''' <summary>
        ''' ArrayList.IndexOf returns -1 when Element is not among MotherElement's members.
        ''' </summary>
        Private Function GetChildPosition(ByRef MotherElement as IElement, ByREf Element as IElement) as integer
            Return GetChildren(MotherElement).IndexOf(Element)
        End Function


        ' <summary>
        '  Erzeugt ein echtes Duplikat eines Elements vom selben Typ und mit eigener Objktreferenz.
        '  Parents werden nicht geklont.
        ' </summary>
        Public Function Clone() as IElement
            ' A BinaryFormatter round trip copies everything reachable from Location through
            ' serialized fields, so every type in that graph must be serializable or Serialize
            ' throws; the stream is closed in Finally either way.
            Dim objStream As New system.IO.MemoryStream
            Dim objFormatter as New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Try
                objFormatter.Serialize(objStream, mobjLocation)
                objStream.Position = 0
                Return CType(objFormatter.Deserialize(objStream), IElement)
            Catch e as Exception
                throw
            Finally
                objStream.Close 
            End Try
        End Function


        ''' <summary>
        ''' Selection sort: each pass moves the largest remaining value under pstrKey to the rebuilt
        ''' list, which thus ends descending and is reversed for ascending order. With 3, 10, 7 the
        ''' passes take 10, 7, 3, reversed to 3, 7, 10.
        ''' </summary>
        Public Sub Sort(Byval pstrKey as string, Optional Byval pbAscending as boolean = true )
            Dim objElement as IElement, objTemp as IElement, objSorted as New ArrayList
            For Each objElement in GetChildren
                objSorted.Add(objElement)
            Next
            GetChildren.Clear
            While objSorted.Count > 0
                For Each objElement in objSorted
                    If objTemp Is Nothing Then
                        objTemp = objElement
                    Else
                        Dim strToTest as string = objElement(pstrKey)
                        Dim strCompare as string = objTemp(pstrKey)
                        ' Numeric comparison applies only when both values survive a Val/CStr
                        ' round trip, so "10" beats "9"; "007" or words compare as strings. Strict
                        ' > keeps the earlier of equal values.
                        If CStr(Val(strToTest)) = strToTest And CStr(Val(strCompare)) = strCompare Then
                            If Val(strToTest) > Val(strCompare) Then
                                objTemp = objElement
                            End If
                        ElseIf strToTest > strCompare Then
                            objTemp = objElement
                        End If
                    End If
                Next
                objSorted.Remove(objTemp)
                GetChildren.Add(objTemp)
                objTemp = Nothing
            End While
            if pbAscending then GetChildren.Reverse 
        End Sub


        ''' <summary>
        ''' Only resets Location's Value; Insert and Replace call it before adding members to
        ''' Location.
        ''' </summary>
        Public Sub Clear()
            mobjLocation.Value = ""
        End Sub


        Public Function Append(Byval pstrAppend as string) as IElement
            Dim loAppendElement As IElement = Location.[New]()
            loAppendElement.Value = pstrAppend
            Return Append(loAppendElement)
        End Function


        ''' <summary>
        ''' An element keyed DOCUMENT counts as a whole tree: its members are moved over one by one,
        ''' and the DOCUMENT element itself is returned without being attached.
        ''' </summary>
        Public Function Append(Byval pAppend as IElement) as IElement
            ' Wenn ein kompletter Baum übergeben wurde, dessen Kindelemente übertragen
            If pAppend.Key = "DOCUMENT" Then
                Dim objItem as IElement
                For each objItem in GetChildren(pAppend)
                    objItem.Parent = mobjLocation
                    GetChildren.Add(objItem)
                Next 
            Else
                pAppend.Parent = mobjLocation
                GetChildren.Add(pAppend)
            End If
            Return pAppend
        End Function
        

        Public Function Pad(Byval pstrPad as string) as IElement
            Dim objPadElement as IElement = Location.[New]()
            objPadElement.Value = pstrPad
            return Pad(objPadElement)
        End Function


        ''' <summary>
        ''' Inserts at index 0, but on an empty member list delegates to Append, so only then is a
        ''' DOCUMENT element unpacked.
        ''' </summary>
        Public Function Pad(Byval pPad as IElement) as IElement
            if Location.Members.Count = 0 then 
                Append(pPad)
            Else 
                pPad.Parent = mobjLocation
                Location.Members.Insert(0, pPad)
            End if 
            Return pPad
        End Function


        Public Function Insert(Byval pstrInsert as string, Optional Byval Position as InsertPosition = InsertPosition.After) as IElement
            Dim objInsertElement as IElement =  Location.[New]()
            objInsertElement.Value = pstrInsert
            return Insert(objInsertElement, Position)
        End Function


        Public Function Insert(Byval pInsert as IElement, Optional Byval Position as InsertPosition = InsertPosition.After) as IElement
            Dim objMother as IElement
            Dim intPos as integer
            Dim intOffset as integer
            objMother = mobjLocation.Parent
            ' At the root, Location becomes the parent and intPos is the clone's index, so Before,
            ' After and relative offsets are measured from that copy.
            If objMother Is Nothing Then
                objMother = mobjLocation
                Dim objChild as IElement = Clone()
                Clear()
                GetChildren(objMother).Add(objChild)
                objChild.Parent = objMother
                intPos = GetChildPosition(objMother, objChild) 
            Else
                intPos = GetChildPosition(objMother, mobjLocation) 
            End If
            pInsert.Parent = objMother
            Select Case Position
                Case InsertPosition.before
                    GetChildren(objMother).Insert(intPos, pInsert)
                Case InsertPosition.after
                    GetChildren(objMother).Insert(intPos + 1, pInsert)
                Case InsertPosition.First
                    GetChildren(objMother).Insert(0, pInsert)
                Case InsertPosition.last
                    GetChildren(objMother).Add(pInsert)
                Case else
                    ' Offsets are clamped: with Location at index 3 of 5 siblings, Relative+1
                    ' inserts at 4, Relative+4 gives 7 > 5 and appends, Relative-5 gives -2 and
                    ' inserts at 0. Relative-1000 to Relative-997 equal Before to Last and take
                    ' those branches.
                    intOffset = Position - InsertPosition.Relative
                    If intOffset + intPos > GetChildren(objMother).Count Then
                        GetChildren(objMother).Add(pInsert)
                    Else
                        if intOffset + intPos <= 0 Then
                            GetChildren(objMother).Insert(0, pInsert)
                        else
                            GetChildren(objMother).Insert(intPos + intOffset, pInsert)
                        End if
                    End If
            End select

            Return pInsert
        End Function


        Public Function Replace(Byval pstrReplace as string) as IElement
            Dim objReplaceElement as IElement = Location.[New]()
            objReplaceElement.Value = pstrReplace
            Return Replace(objReplaceElement)
        End Function


        ''' <summary>
        ''' objMother stays Nothing, so GetChildren falls back to Location's members. Passing
        ''' Nothing only calls Clear and returns Nothing.
        ''' </summary>
        Public Function Replace(ByRef pReplace as IElement) as IElement
            Clear
            If Not pReplace Is Nothing Then
                Dim objMother as IElement = Nothing 
                GetChildren(objMother).Add(pReplace)
                pReplace.Parent = mobjLocation
            End If
            Return pReplace
        End Function


        Public Function Envelope(ByRef pstrEnvelope as string) as IElement
            Dim objEnvelopeElement as IElement = Location.[New]()
            objEnvelopeElement.Value = pstrEnvelope
            Return Envelope(objEnvelopeElement)
        End Function


        ''' <summary>
        ''' Order matters. The wrapper is first placed right after Location among its siblings; then
        ''' Location is detached and becomes the wrapper's last member. At the root, Insert keeps
        ''' Location as the root and puts a copy of it right before the wrapper; that copy becomes
        ''' Location and is wrapped.
        ''' </summary>
        Public Function Envelope(ByRef pEnvelope as IElement) as IElement
            Insert(pEnvelope, InsertPosition.after)
            If pEnvelope.Parent Is mobjLocation Then mobjLocation = GetChildren.Item(GetChildren.IndexOf(pEnvelope) - 1)
            ' Cut runs before the Add so Location is not listed under both its old parent and the
            ' wrapper; afterwards Location still names the wrapped element, and only the return
            ' value gives the wrapper.
            Cut()
            pEnvelope.Members.Add(mobjLocation)
            mobjLocation.Parent = pEnvelope
            Return pEnvelope
        End Function


        ''' <summary>
        ''' The Add comes first, while Parent still names the old parent, so Cut removes Location
        ''' there. If pMoveTo is already the parent, Remove drops the first occurrence and the
        ''' element ends up last.
        ''' </summary>
        Public Sub Move(ByRef pMoveTo as IElement)
            pMoveTo.Members.Add(mobjLocation)
            Cut
            mobjLocation.Parent = pMoveTo
        End Sub


        Public Sub Join(ByRef pJoinWith as IElement)
            mobjLocation.Members.InsertRange(0, pJoinWith.Members)
            pJoinWith.Value = ""
        End Sub


        Public Sub Cut()
            If Not mobjLocation.Parent Is Nothing Then
                mobjLocation.Parent.Members.Remove(mobjLocation)
                mobjLocation.Parent = Nothing
            End If
        End Sub


        ''' <summary>
        ''' Replaces Location by its members: a parent [A, L, B] with L holding [x, y] becomes [A,
        ''' L, x, y, B], then [A, x, y, B]. Location ends detached and empty; at the root nothing
        ''' happens.
        ''' </summary>
        Public Sub Rip()
            If Not mobjLocation.Parent Is Nothing Then
                Dim intPos as integer
                intPos = mobjLocation.Parent.Members.IndexOf(mobjLocation)
                mobjLocation.Parent.Members.InsertRange(intPos + 1, mobjLocation.Members) 
                For Each objElement As IElement in mobjLocation.Parent.Members
                    objElement.Parent = mobjLocation.Parent
                Next
                mobjLocation.Members.Clear
                Cut
            End If
        End Sub


        ''' <summary>
        ''' Removes every member whose runtime type does not implement IAttribute. Removal runs in a
        ''' second loop because changing an ArrayList during For Each throws
        ''' InvalidOperationException.
        ''' </summary>
        Public Sub Empty()
            Dim objElement As IElement
            Dim objInterface As Object
            Dim objAttributeType As Type = GetType(IAttribute)
            Dim objKeep As New ArrayList
            For Each objElement In mobjLocation.Members
                objInterface = objElement
                If Not new ArrayList(objInterface.GetType.GetInterfaces).Contains(objAttributeType) Then
                    objKeep.Add(objInterface)
                End If
            Next
            For each objElement in objKeep
                mobjLocation.Members.Remove(objElement)
            Next
        End Sub
#End Region

    End Class
End Namespace
