' Parses raw e-mail text into a tree of nodes. Document splits the message at its boundary lines
' into child Elements. Each Element parses its header lines into Attribute children, keeps its
' body as bytes, and labels itself HEADER, ATTACHMENT or ELEMENT. Document then picks the header
' part, builds the To and From contacts, and answers its header properties from that part. Lookups
' by key go through DOM.Finder, and body text is decoded on read according to
' Content-Transfer-Encoding. Fill must run before any of Document's header properties are read.
Option Strict Off

Imports Microsoft.VisualBasic

Imports System.IO
Imports System.Collections
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Mime

#Region " Class: Element "

Public Class Element : Implements DOM.IElement

    '---- Private Variables:
    Private mstrKey As String = "ELEMENT"
    ''' <summary>
    ''' Holds the body bytes set at the end of Fill; Content turns them back into text.
    ''' </summary>
    Private mStream As New MemoryStream
    ''' <summary>
    ''' Attributes and child parts share this one list; GetAttribute tells them apart by Key.
    ''' </summary>
    Private mChildren As New System.Collections.ArrayList
    Private mobjParent As Element

    '----------
    '-- Public:
    '----------
    '---- Properties:
    Public Overridable ReadOnly Property Binary() As MemoryStream
        Get
            Binary = mStream
        End Get
    End Property

    Public Overridable ReadOnly Property Disposition() As String
        Get
            Disposition = GetProp("Content-Disposition")
        End Get
    End Property

    Public Overridable ReadOnly Property Encoding() As String
        Get
            ' Uppercased so that 'base64' or 'Base64' match the cases in Content and Fill; an
            ' absent header gives "" and selects the plain-text branch.
            Encoding = GetProp("Content-Transfer-Encoding").ToUpper
        End Get
    End Property

    Public Overridable ReadOnly Property Content() As String
        Get
            If mStream Is Nothing Then
                Content = ""
            Else
                ' Base64 bodies were already decoded to bytes in Fill, so reading them re-encodes
                ' one unbroken Base64 string; quoted-printable is decoded only here, at read time.
                Select Case [Encoding]
                Case "BASE64"
                    Content = Convert.ToBase64String(mStream.ToArray)
                Case "QUOTED-PRINTABLE"
                    Content = Document.DecodeQuotedPrintable(System.Text.Encoding.Default.GetString(mStream.ToArray))
                Case Else
                    Content = System.Text.Encoding.Default.GetString(mStream.ToArray)
                End Select
            End If
        End Get
    End Property

    Default Public Overridable Property Attributes(ByVal pstrAttribute As String) As String
        Get
            ' Only the exact uppercase "KEY" reaches the overridable Key; other spellings go to
            ' GetProp, which returns mstrKey when no KEY attribute exists.
            If pstrAttribute = "KEY" Then
                Attributes = Key
            Else
                Attributes = GetProp(pstrAttribute)
            End If
        End Get
        Set(ByVal Value As String)
            SetProp(pstrAttribute, Value)
        End Set
    End Property

    '---- Methods:
    Public Overridable Sub Fill(ByVal pstrContent As String)

        ' Header lines become attributes and the remaining lines form the body. Most header cases
        ' below use Continue For, so that line is never appended to the body; only a line whose
        ' name ends up empty reaches the append after the loop.
        Dim intLenToColon, intBlankLines As Integer
        Dim dtmDateTime As Date
        Dim dblOffSet As Double
        Dim sbMemberContent As StringBuilder
        Dim strLine, strName, strValue, strTrace, strBoundry As String

        Try
            '---- Initialize:
            strName = ""
            strValue = ""
            strTrace = ""
            strBoundry = ""

            '-- Reset the collection, opens the possibility of reusing nodes:
            mChildren = New System.Collections.ArrayList
            ' The children list was just replaced, so refilling a node drops its old attributes.
            sbMemberContent = New StringBuilder
            ' Counts empty lines to find where the header ends. Document hands each part over
            ' starting with CRLF, so the first line is empty (count 1), then come the headers, and
            ' the blank line after them makes the count 2. From then on, colon lines are body
            ' text. A line holding the boundary resets the count.
            intBlankLines = 0
            '---- Split the content along its lines, preserving the end of lines:
            For Each strLine In pstrContent.Split(New Char() {ControlChars.Cr})
                ' Repeats only for CONTENT-TYPE and CONTENT-DISPOSITION. For example,
                ' 'multipart/mixed; boundary="abc"' stores the type, then the remaining text is
                ' parsed again and the =" branch stores BOUNDARY=abc.
                Do
                    '-- Remove any line feeds:
                    strLine = strLine.Replace(ControlChars.Lf, "")
                    '---- Set the start of the boundry detection if any:
                    If strBoundry.Length > 0 AndAlso strLine.IndexOf(strBoundry) > -1 Then intBlankLines = 0
                    '---- New line, check for key and value pair:
                    If strLine.IndexOf(":") > -1 And intBlankLines < 2 Then
                        ' Splits at the first colon, so "Date: 1 Jul 2003 10:52:37" keeps the
                        ' later colons in the value.
                        strName = strLine.Substring(0, strLine.IndexOf(":")).Trim
                        strValue = strLine.Substring(strLine.IndexOf(":") + 1).Trim
                    ElseIf strLine.IndexOf("=""") > -1 Then
                        ' Reads parameter lines such as name="a.txt" as name and value, splitting
                        ' at the first = and dropping all quotes.
                        strName = strLine.Substring(0, strLine.IndexOf("=")).Trim
                        strValue = strLine.Substring(strLine.IndexOf("=") + 1).Trim
                        strValue = strValue.Replace(ControlChars.Quote, "")
                    ElseIf strLine.Length = 0 Then
                        intBlankLines += 1
                        strName = ""
                        strValue = ""
                    Else
                        ' A line without a separator keeps the previous name. A continuation line
                        ' therefore replaces that header's value, or is appended to TRACE for
                        ' RECEIVED. After a blank line the name is empty and the line goes to the
                        ' body.
                        strValue = strLine.Trim
                    End If
                    '---- Act on the element member according the header property:
                    Select Case strName.ToUpper
                    Case "MIME-VERSION"
                        ' Val keeps the leading number, so "1.0 (tools)" becomes 1, stored as the
                        ' text "1"; Version converts it back.
                        SetProp(strName, Val(strValue))
                        Continue For
                    Case "DATE"
                        ' Stores the local time and a GMT copy shifted by the parsed offset, both
                        ' as text.
                        dtmDateTime = GetDateTimeFromHeader(strValue, dblOffSet)
                        SetProp(strName, dtmDateTime)
                        SetProp(strName & "_GMT", dtmDateTime.AddHours(dblOffSet))
                        Continue For
                    Case "RECEIVED"
                        ' Each RECEIVED line is appended under TRACE, separated by CRLF, so every
                        ' hop is kept in order.
                        strTrace = GetProp("TRACE")
                        If strTrace.Length > 0 Then strTrace &= ControlChars.CrLf
                        SetProp("TRACE", strTrace & strValue)
                        Continue For
                    Case "CONTENT-TYPE", "CONTENT-DISPOSITION"
                        ' Only the part before the semicolon is stored. A value with no semicolon,
                        ' or nothing after it, ends the line here; otherwise the parameter text
                        ' goes round the Do loop again.
                        intLenToColon = strValue.IndexOf(";") : If intLenToColon <= -1 Then Continue For
                        SetProp(strName, strValue.Substring(0, strValue.IndexOf(";")))
                        intLenToColon += 1 : If strValue.Length <= intLenToColon Then Continue For
                        strLine = strValue.Substring(intLenToColon).Trim
                    Case ""
                        ' Leaves the loop so the line is appended to the body.
                        Exit Do
                    Case Else
                        SetProp(strName, strValue)
                        ' Remembered so that a later line holding the boundary resets the
                        ' blank-line count and the next part's headers are read.
                        If strName.ToUpper = "BOUNDARY" Then strBoundry = GetProp("Boundary")
                        Continue For
                    End Select
                Loop
                ' CRLF goes only between lines, never before the first or after the last.
                If sbMemberContent.Length > 0 Then sbMemberContent.Append(ControlChars.CrLf)
                sbMemberContent.Append(strLine)
            Next : Select Case Encoding
            Case "BASE64"
                mStream = New MemoryStream(Convert.FromBase64String(sbMemberContent.ToString.Replace(ControlChars.CrLf, "")))
            Case Else
                mStream = New MemoryStream(System.Text.Encoding.Default.GetBytes(sbMemberContent.ToString.ToCharArray))
            End Select

            ' A part carrying MIME-Version is the message header; otherwise an attachment or
            ' inline disposition marks it ATTACHMENT, and anything else is ELEMENT.
            If Me("MIME-Version").Length > 0 Then
                mstrKey = "HEADER"
            Else
                Select Case Disposition.ToUpper
                Case "ATTACHMENT", "INLINE"
                    mstrKey = "ATTACHMENT"
                Case Else
                    mstrKey = "ELEMENT"
                End Select
            End If

        Catch G As System.Exception
            ' Tags the exception with this type and method, then rethrows it with its original
            ' stack.
            G.Source = Me.GetType.FullName & ".Fill" : Throw
        End Try

    End Sub

    Public Overridable Function [Select](Optional ByVal Criteria As String = "") As ArrayList
        ' Delegates to DOM.Finder rooted at this node; Document passes criteria such as
        ' "Key=ATTACHMENT".
        Dim objFinder As New DOM.Finder With {.Location = Me}
        objFinder.Execute(Criteria) : Return objFinder.Found
    End Function

    '----------
    '-- Private:
    '----------
    Private Function GetProp(ByVal pstrName As String) As String
        ' A missing attribute gives "" rather than Nothing, so callers can use Length and ToUpper
        ' directly; KEY falls back to mstrKey.
        Dim objAttribute As Attribute = GetAttribute(pstrName)
        If objAttribute IsNot Nothing Then
            GetProp = objAttribute.Value
        Else
            If pstrName.ToUpper = "KEY" Then
                GetProp = mstrKey
            Else
                GetProp = ""
            End If
        End If
    End Function

    Private Sub SetProp(ByVal pstrName As String, ByVal Value As String)
        ' Removing any old attribute first keeps one attribute per name; the new one goes to the
        ' end of the list.
        Dim objAttribute As Attribute = GetAttribute(pstrName)
        If objAttribute IsNot Nothing Then mChildren.Remove(objAttribute)
        objAttribute = New Attribute
        ' Joined with ';' because Attribute.Fill splits at the first semicolon, so values may hold
        ' semicolons.
        objAttribute.Fill(pstrName & ";" & Value)
        mChildren.Add(objAttribute)
    End Sub

    Private Function GetAttribute(ByVal pstrName As String) As Attribute
        ' Scans every member on each lookup, skipping child parts by their Key.
        For Each objMimeElement As Element In Me.Members
            If objMimeElement.Key = "ATTRIBUTE" Then
                Dim objAttribute As Attribute = objMimeElement
                If objAttribute.Name = pstrName.ToUpper Then
                    Return objAttribute
                End If
            End If
        Next
        Return Nothing
    End Function

    Private Function GetDateTimeFromHeader(ByVal pstrDateTime As String, ByRef pdblOffSet As Double) As DateTime

        Dim intLenToSymbol As Integer
        Dim strDateTime, strOffSet As String

        strOffSet = ""
        ' Drops the day name. "Tue, 1 Jul 2003 10:52:37 +0200" becomes "1 Jul 2003 10:52:37
        ' +0200", whose first 20 characters, "1 Jul 2003 10:52:37 ", are parsed as the local time.
        pstrDateTime = pstrDateTime.Substring(pstrDateTime.IndexOf(",") + 1).Trim
        '---- Left corresponds to date and time only:
        '---- RFC-822 allows both GMT and number for universal time indication
        strDateTime = pstrDateTime.Substring(0, 20)
        ' A minus is searched for only when no plus is present.
        intLenToSymbol = pstrDateTime.IndexOf("+") : If intLenToSymbol = -1 Then intLenToSymbol = pstrDateTime.IndexOf("-")
        If intLenToSymbol > -1 Then strOffSet = pstrDateTime.Substring(intLenToSymbol, 5)
        ' "+0200" gives 200 / 100 * -1 = -2, so the GMT copy is 10:52:37 minus two hours,
        ' 08:52:37; "-0500" gives +5.
        pdblOffSet = Val(strOffSet) / 100 * -1
        ' DateTime.Parse uses the current culture's rules.
        GetDateTimeFromHeader = DateTime.Parse(strDateTime)

    End Function

    '---- Private:
    Private Function IElement_New() As DOM.IElement Implements DOM.IElement.[New]
        ' Always creates a plain Element, even when called on a Document.
        IElement_New = New Element
    End Function

    Private ReadOnly Property IElement_Item(ByVal pstrAttribute As String) As String Implements DOM.IElement.Attributes
        Get
            ' Goes through the default property, so "KEY" and other names resolve as they do
            ' there.
            Return Me(pstrAttribute)
        End Get
    End Property

    '---- Interface
    Public Overridable Property Value() As String Implements DOM.IElement.Value
        Get
            Return Content
        End Get
        Set(ByVal Value As String)
            ' Setting the value re-parses the whole text through the overridable Fill, so on a
            ' Document it runs Document.Fill.
            Fill(Value)
        End Set
    End Property
    Public Overridable ReadOnly Property Key() As String Implements DOM.IElement.Key
        Get
            Key = mstrKey
        End Get
    End Property
    Public Overridable ReadOnly Property [Type]() As String
        Get
            [Type] = GetProp("Content-Type")
        End Get
    End Property
    Public Overridable Property Parent() As DOM.IElement Implements DOM.IElement.Parent
        Get
            Parent = mobjParent
        End Get
        Set(ByVal Value As DOM.IElement)
            mobjParent = Value
        End Set
    End Property
    Public Overridable ReadOnly Property Members() As ArrayList Implements DOM.IElement.Members
        Get
            ' Returns the live list, so callers that change it change this node's attributes and
            ' parts.
            Members = mChildren
        End Get
    End Property
End Class

#End Region

#Region " Class: Document "

''' <summary>
''' Root node whose Members are the parts built by Fill; its header properties are read from the
''' chosen header part.
''' </summary>
Public Class Document : Inherits Element

    ''' <summary>
    ''' Set only by Fill; every property that reads it needs Fill to have run first.
    ''' </summary>
    Private mHeader As Element

    Public ReadOnly Property Header() As Element
        Get
            Header = mHeader
        End Get
    End Property

    Public ReadOnly Property Attachments() As ArrayList
        Get
            ' Parts are classified by key in Element.Fill, so attachments and bodies are found by
            ' selecting on that key.
            Attachments = [Select]("Key=ATTACHMENT")
        End Get
    End Property

    Public ReadOnly Property Bodies() As ArrayList
        Get
            Bodies = [Select]("Key=ELEMENT")
        End Get
    End Property

    Public ReadOnly Property Contacts() As ArrayList
        Get
            Return [Select]("Key=CONTACT")
        End Get
    End Property

    Public ReadOnly Property Version() As Double
        Get
            ' The text stored through Val converts back to Double here.
            Version = mHeader("Mime-Version")
        End Get
    End Property

    Public ReadOnly Property DateGMT() As String
        Get
            ' Reads the GMT copy written by Element.Fill, converts it back to a date, and formats
            ' it in the current culture.
            DateGMT = CDate(mHeader("Date_GMT")).ToString
        End Get
    End Property

    Public ReadOnly Property [Date]() As Date
        Get
            [Date] = CDate(mHeader("Date"))
        End Get
    End Property

    Public ReadOnly Property Trace() As String
        Get
            Trace = mHeader("Trace")
        End Get
    End Property

    Public ReadOnly Property Boundary() As String
        Get
            Boundary = mHeader("Boundary")
        End Get
    End Property

    Public ReadOnly Property ID() As String
        Get
            ID = mHeader("Message-ID")
        End Get
    End Property

#Region " Contacts: "

    Private mTo As Contact
    Private mFrom As Contact

    Public ReadOnly Property [To]() As Contact
        Get
            [To] = mTo
        End Get
    End Property

    Public ReadOnly Property [From]() As Contact
        Get
            [From] = mFrom
        End Get
    End Property

    Public ReadOnly Property Subject() As String
        Get
            Subject = mHeader("Subject")
        End Get
    End Property

#End Region

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Fill(ByVal pstrContent As String)

        Dim intPos As Integer
        Dim sbLine As New StringBuilder, strLine As String
        Dim objMimeElement As Element, objHeaders As ArrayList
        ' strReg is the regex form; with its backslashes removed, strWord is the literal
        ' boundary=" text, whose length is used to step past a match.
        Dim strReg As String = "boundary\=\""", strWord As String

        strWord = strReg.Replace("\", "")

        Try
            '---- Start with a clean slate:
            Members.Clear()

            '---------------------------------------------------------------------------
            '-- Isolate and split elements bounded by the boundary defined in the header
            '---------------------------------------------------------------------------
            mstrContent = pstrContent
            ' Case-insensitive, so BOUNDARY=" also matches; only a quoted boundary is found this
            ' way.
            Dim objEx As New System.Text.RegularExpressions.Regex(strReg, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim objMatch As Match = objEx.Match(pstrContent)
            If objMatch.Success Then intPos = objMatch.Index Else intPos = -1
            objMatch = Nothing
            '---- If it is a not a mime message, no boundary is present, program correctly:
            If intPos = -1 Then
                ' Without a quoted boundary, an artificial boundary line goes before the first
                ' blank line and another closes the text, so the split below yields a header part
                ' and one body part, whose text follows an empty line as in a multipart part. With
                ' no blank line Fill returns and adds no members.
                intPos = pstrContent.IndexOf(ControlChars.CrLf & ControlChars.CrLf)
                If intPos > -1 Then
                    strWord = "-------ArtificialBoundary-------"
                    pstrContent = pstrContent.Substring(0, intPos) & ControlChars.CrLf & strWord & ControlChars.CrLf & pstrContent.Substring(intPos + 2) & ControlChars.CrLf & strWord
                Else
                    Exit Sub
                End If
            Else
                ' With 'boundary="abc"', the position moves past the opening quote and strWord
                ' becomes abc, read up to the closing quote.
                intPos += strWord.Length
                strWord = pstrContent.Substring(intPos, pstrContent.IndexOf(ControlChars.Quote, intPos) - intPos)
            End If
            For Each strLine In pstrContent.Split(New Char() {ControlChars.Cr})
                strLine = strLine.Replace(ControlChars.Lf, "")
                ' A delimiter line holds the boundary but no "BOUNDARY=" and no colon. "--abc" and
                ' "--abc--" qualify, while the header line declaring the boundary does not. Text
                ' after the last delimiter stays in sbLine and is not added.
                If strLine.IndexOf(strWord) > -1 And strLine.ToUpper.IndexOf("BOUNDARY=") = -1 And strLine.ToUpper.IndexOf(":") = -1 Then
                    objMimeElement = New Element
                    objMimeElement.Parent = Me
                    ' The chunk begins with CRLF, because one is appended before every line;
                    ' Element.Fill counts that leading empty line as the start of the header.
                    objMimeElement.Fill(sbLine.ToString)
                    Members.Add(objMimeElement)
                    sbLine = New StringBuilder
                Else
                    sbLine.Append(ControlChars.CrLf)
                    sbLine.Append(strLine)
                End If
            Next
            ' The first part carrying MIME-Version is the header. Without one, as in a message
            ' with no boundary, the first chunk, which holds the header lines, is used.
            objHeaders = [Select]("Key=Header")
            If objHeaders.Count > 0 Then
                mHeader = objHeaders(0)
            Else
                mHeader = Members(0)
            End If

            '-- Extract parties:
            '-- !! No semi-colon separated lists check  !!
            '-- !! No account without a domain check  !!
            mTo = New Contact(mHeader("To"))
            ' Contact reads the first address in the value; a value with no @ leaves its fields
            ' empty.
            mFrom = New Contact(mHeader("From"))

            objHeaders = Nothing

        Catch G As System.Exception
            ' Tags the exception with this type and method, then rethrows it.
            G.Source = Me.GetType.FullName & ".Fill" : Throw
        End Try

    End Sub

#Region " Static: Handles encoded headers: "

    ''' <summary>
    ''' Soft line breaks are removed first, and an encoded-word wrapper is reduced to its text. The
    ''' rest is split at each = sign: each piece after the first has its first two characters read
    ''' as a hex byte code, and the remainder is kept as it is.
    ''' </summary>
    Public Shared Function DecodeQuotedPrintable(ByVal pstrQuotedPrintableString As String) As String

        Dim intKount As Integer
        Dim strLine As String

        pstrQuotedPrintableString = pstrQuotedPrintableString.Replace("=" & ControlChars.CrLf, "")

        ' "=?iso-8859-1?Q?caf=E9?=" loses two characters at each end, then everything up to ?Q?,
        ' leaving "caf=E9".
        If (pstrQuotedPrintableString.Length > 2) AndAlso pstrQuotedPrintableString.Substring(0, 2) = "=?" Then
            If pstrQuotedPrintableString.IndexOf("?=") > 2 Then
                pstrQuotedPrintableString = pstrQuotedPrintableString.Substring(2, pstrQuotedPrintableString.Length - 4)
            End If
            If pstrQuotedPrintableString.IndexOf("?Q?") > 0 Then
                Dim Text As String = pstrQuotedPrintableString.Substring(pstrQuotedPrintableString.IndexOf("?Q?") + 3, pstrQuotedPrintableString.Length - pstrQuotedPrintableString.IndexOf("?Q?") - 3)
                pstrQuotedPrintableString = Text
            End If
        End If

        DecodeQuotedPrintable = ""
        ' "caf=E9" splits into "caf" and "E9", giving "caf" followed by Chr(&HE9).
        For Each strLine In Split(pstrQuotedPrintableString, "=")
            intKount += 1
            If intKount = 1 Then
                DecodeQuotedPrintable &= strLine
            Else
                If strLine.Length > 1 Then
                    Select Case strLine.Substring(0, 2)
                    Case ControlChars.CrLf
                        DecodeQuotedPrintable &= Chr(CInt("&AD")) '173
                    ' A piece starting with "--" is put back with its = sign instead of being read
                    ' as hex.
                    Case "--"
                        DecodeQuotedPrintable &= "=" & strLine.Substring(0, 2)
                    Case Else
                        DecodeQuotedPrintable &= Chr(CInt("&H" & strLine.Substring(0, 2)))
                    End Select
                    If strLine.Length > 2 Then DecodeQuotedPrintable &= strLine.Substring(2, strLine.Length - 2)
                Else
                    ' A piece shorter than two characters is kept without its = sign.
                    DecodeQuotedPrintable &= strLine
                End If
            End If
        Next

    End Function

#End Region

#Region " Properties: "

    Public Overrides ReadOnly Property Key() As String
        Get
            ' Fixed to DOCUMENT, so Select on part keys does not match the root.
            Key = "DOCUMENT"
        End Get
    End Property

    Public Overrides ReadOnly Property [Type]() As String
        Get
            ' Taken from the header part rather than from the root's own attributes.
            [Type] = mHeader("Content-Type")
        End Get
    End Property

    Private mstrContent As String = ""
    Public Overrides ReadOnly Property Content() As String
        Get
            ' Returns the raw text given to Fill, not a decoded body.
            Content = mstrContent
        End Get
    End Property

#End Region

End Class

#End Region

End Namespace
