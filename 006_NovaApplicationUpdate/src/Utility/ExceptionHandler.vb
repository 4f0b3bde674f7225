' Collects one exception's details into an XML report and sends that report out through a dialog
' form found by reflection, an XML file, the event log, the user's mail program, an HTTP POST or a
' printed page. Every channel reads the report through Exception2XML, which builds it once and
' keeps it in mDoc. Later calls and ToString therefore reuse the same timestamp and the Custom
' text as it stood at the first call. Print passes its text to pd_PrintPage through mPrintStream,
' which is set only while PrintDocument.Print runs. Reflector supplies the main assembly and the
' modules searched for the form, and Tools supplies the product name and line-break handling.
Option Explicit On
Option Strict On
Imports System.Reflection
Imports System.Net
Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports System.Diagnostics

Namespace Utility
    ''' <summary>
    ''' One handler wraps one exception; nothing after the constructor replaces mExc.
    ''' </summary>
    Public Class ExceptionHandler

        ''' <summary>
        ''' Erzeugt einen neuen Handler für die übergebene Exception.
        ''' </summary>
        Public Sub New(ByRef pExceptionToHandle As Exception)
            ' Only the reference is stored here. The report is built later, on the first publish
            ' call or Xml read, so text appended to Custom before that call still appears in it.
            mExc = pExceptionToHandle
        End Sub

        ''' <summary>
        ''' Publiziert die Fehlermeldung grafisch. Die Exception-Form wird
        ''' dynamisch "reingeladen".
        ''' </summary>
        Public Sub Publish()
            ' The form is shown only when a user can see it. A service or other non-interactive
            ' process gets NotImplementedException instead.
            ' Mono answers UserInteractive with False on Unix, also for a desktop program.
            If Environment.UserInteractive = True OrElse Environment.OSVersion.Platform = PlatformID.Unix Then
                ' Searches every type in Reflector.Modules, so the form's assembly must already be
                ' in those modules when Publish runs.
                Dim objExFormConstructor As ConstructorInfo = GetExceptionFormTypeConstructor()
                Dim objExForm As Object

                ' Nothing means no type in those modules has a constructor whose only parameter is
                ' exactly this handler's type.
                If objExFormConstructor Is Nothing Then
                    Throw New Exception("Keine passende Exception-Form gefunden." & vbCrLf & _
                                        "Die Exception-From muss folgende Signatur aufweißen: " & vbCrLf & _
                                        "Public Sub New(ByVal pExHandler As NOVA.Utility.ExceptionHandler) " & vbCrLf & _
                                        "..." & vbCrLf & _
                                        "End Sub" & vbCrLf & _
                                        "Möglicherweise ist die Nova.UI.dll noch nicht gelanden." & vbCrLf & _
                                        "In der Sub Main sollte die Nova.UI.dll explizit geladnen werden: " & vbCrLf & _
                                        "AppDomain.CurrentDomain.Load(Reflection.AssemblyName.GetAssemblyName(""Nova.UI.dll""))")
                End If
                ' The form receives this handler, so it can read ExceptionToHandle, Xml and Custom
                ' itself.
                objExForm = objExFormConstructor.Invoke(New Object() {Me})
                ' ReflectedType is the form type just found; its public parameterless ShowDialog
                ' is invoked, so Publish returns only after that call returns.
                GetShowDialogMethod(objExFormConstructor.ReflectedType).Invoke(objExForm, New Object() {})
            Else
                ' Reached only when the process is not interactive and the platform is not Unix.
                Throw New NotImplementedException
            End If
        End Sub

        ''' <summary>
        ''' Veröffentlicht die Fehlermeldung als XML in eine Datei
        ''' </summary>
        Public Sub PublishXML(ByVal pstrFilename As String)
            ' File.CreateText replaces an existing file. InnerXml is written, so the file holds
            ' the xml element without an XML declaration.
            Dim objStreamWriter As StreamWriter = File.CreateText(pstrFilename)
            objStreamWriter.Write(Exception2XML(mExc).InnerXml.ToString)
            objStreamWriter.Flush()
            objStreamWriter.Close()
        End Sub


#Region "PublishEventLog"


        ''' <summary>
        ''' Veröffentlicht die Fehlermeldung in der Ereignissanzeige unter "Anwendungen".
        ''' Der Anzuzeigende Eintrag kommt demnach als Ereignisquelle die Anweundung.
        ''' </summary>
        Public Sub PublishEventLog(ByVal pLogEntryType As EventLogEntryType)
            ' AssemblyName.Name has no extension, so a main assembly "App.exe" logs under the
            ' source "App".
            PublishEventLog(pLogEntryType, Reflector.Main.GetName.Name)
        End Sub


        ''' <summary>
        ''' Veröffentlicht die Fehlermeldung in der Ereignissanzeige unter "Anwendungen".
        ''' <note>
        ''' Der als pstrEventSource verwendete Wert muss im EventLog registiert sein. Dies kann über
        ''' die Anwendung "Ressourcenregistratur" abgewickelt werden.
        ''' </note>
        ''' </summary>
        Public Sub PublishEventLog(ByVal pLogEntryType As EventLogEntryType, _
                                   ByVal pstrEventSource As String)
            ' On Win32Windows, the Windows 9x family, nothing is written and no error is raised;
            ' every other platform goes through the source check.
            If Environment.OSVersion.Platform <> PlatformID.Win32Windows Then
                ' An unregistered source fails here with NotSupportedException, before anything is
                ' written.
                If EventLog.SourceExists(pstrEventSource) = False Then
                    Throw New NotSupportedException("No message-Dll has been registered for event-source [" & _
                                                    pstrEventSource & "]! ==> " & _
                                                    "Use [RessourcenRegistrierung.exe] for registering a correct" & _
                                                    " Message-dll!")
                End If
                ' The entry text is the subject line followed by InnerText, which is all report
                ' values joined without their tags.
                EventLog.WriteEntry(pstrEventSource, _
                                    GetSubjectForException(mExc) & vbCrLf & _
                                    Exception2XML(mExc).InnerText.ToString, _
                                    pLogEntryType)
            End If
        End Sub

#End Region
#Region "Via Mail"


        ''' <summary>
        ''' Veröffentlicht die Fehlermeldung durch Öffnen des Mailers des Users.
        ''' </summary>
        Public Sub Mail()
            ' Without a recipient, the fixed default recipient is used.
            Mail("support@vendor.example")
        End Sub


        ''' <summary>
        ''' Veröffentlicht die Fehlermeldung durch Öffnen des Mailers des Users.
        ''' </summary>
        Public Sub Mail(ByVal pstrTo As String)
            ' Needs an interactive session, because a mail window has to open; otherwise the same
            ' NotImplementedException as Publish is thrown.
            If Environment.UserInteractive = True Then
                Dim pstrMailUri As String
                Dim p As New Process
                ' EscapeDataString keeps line breaks, spaces and "&" in the report from ending the
                ' query; "a&b" becomes "a%26b", so it cannot start a new parameter.
                pstrMailUri = "mailto:" & pstrTo & "?" & _
                              "Body=" & _
                              Uri.EscapeDataString(Exception2XML(mExc).InnerText.ToString) & _
                              "&Subject=" & _
                              Uri.EscapeDataString(GetSubjectForException(mExc))
                'File Protocol Handler for Internet Explorer
                p.StartInfo.FileName = "rundll32.exe"
                ' url.dll's FileProtocolHandler passes the mailto URI to whatever program is
                ' registered for it, so this path depends on Windows.
                p.StartInfo.Arguments = "url.dll,FileProtocolHandler " & pstrMailUri
                p.StartInfo.UseShellExecute = True
                p.Start()
            Else
                Throw New NotImplementedException
            End If
        End Sub

#End Region

#Region "Via XmlWebbService"


        ''' <summary>
        ''' Konstruiert eine Web-Abfrage durch, welche den Fehler als XML-String
        ''' Publiziert.
        ''' </summary>
        ''' <remarks>
        ''' Eine Knowledge-Base Webereinrichtung nimmt diese XML-Informationen auf
        ''' und stellt diese aufbereitet für eine Evaluierung bereit.
        ''' </remarks>
        Public Sub Publish(ByVal pstrXMLNotificationURL As String)
            ' An empty URL falls back to an Error entry in the event log, under the main
            ' assembly's name as source.
            If pstrXMLNotificationURL.Length = 0 Then
                PublishEventLog(EventLogEntryType.Error)
                Return
            End If
            Dim objHttpWebRequest As HttpWebRequest
            Dim objStreamWriter As StreamWriter
            Dim objHttpWebResponse As HttpWebResponse
            objHttpWebRequest = DirectCast(WebRequest.Create(pstrXMLNotificationURL),  _
                                           HttpWebRequest)
            objHttpWebRequest.Method = "POST"
            objStreamWriter = New StreamWriter(objHttpWebRequest.GetRequestStream)
            ' The body is the same InnerXml as PublishXML writes to a file.
            objStreamWriter.Write(Exception2XML(mExc).InnerXml.ToString)
            ' Flush pushes the writer's buffered text into the request stream before that stream
            ' is closed.
            objStreamWriter.Flush()
            objHttpWebRequest.GetRequestStream.Close()
            ' GetResponse sends the request and waits. A status outside the success range raises
            ' WebException, and the response content is ignored.
            objHttpWebResponse = DirectCast(objHttpWebRequest.GetResponse, HttpWebResponse)
            objHttpWebResponse.Close()
            objHttpWebRequest = Nothing
        End Sub

#End Region
#Region "Print"


        ''' <summary>
        ''' Druckt das Trace protokoll mit Kopfdaten aus.
        ''' </summary>
        Public Sub Print(ByRef pDoc As PrintDocument)
            Dim strComment As String
            Try
                ' A fixed header block and one empty line come before the report text; the empty
                ' line prints as a blank row.
                strComment = "Beispielfirma GmbH Musterstr. 1 D-12345 Musterstadt" & vbCrLf & _
                             "Tel: +49 (0) 000 00000-0 Fax: +49 (0) 000 00000-00" & vbCrLf & _
                             "E-Mail: support@vendor.example Internet: www.vendor.example" & vbCrLf & vbCrLf & _
                             Exception2XML(mExc).InnerText
                ' pd_PrintPage reads from this reader once per page, each page continuing where
                ' the last one stopped.
                mPrintStream = New StringReader(strComment)
                ' The handler is attached per call and detached in Finally, so repeated Print
                ' calls on the same document never print twice or keep this handler alive.
                AddHandler pDoc.PrintPage, AddressOf Me.pd_PrintPage
                pDoc.Print()
            Finally
                RemoveHandler pDoc.PrintPage, AddressOf Me.pd_PrintPage
                ' Cleared so the text is held only while printing.
                mPrintStream = Nothing
            End Try
        End Sub

#End Region
#Region "Utils"


        ''' <summary>
        ''' GetMethods lists public methods, inherited ones included, and the first ShowDialog with
        ''' no parameters wins. Without such a method the result is Nothing.
        ''' </summary>
        Private Function GetShowDialogMethod(ByVal pType As Type) As MethodInfo
            Dim objInfo As MethodInfo
            For Each objInfo In pType.GetMethods
                If objInfo.Name = "ShowDialog" And _
                    objInfo.GetParameters.Length = 0 Then
                    Return objInfo
                End If
            Next
            Return Nothing
        End Function


        ''' <summary>
        ''' Ermittelt von der Exception-From welche sich in den Modulen des Reflectors befinden muss,
        ''' den Konstruktor zur Instanzierung der Form
        ''' </summary>
        Private Function GetExceptionFormTypeConstructor() As ConstructorInfo
            ' Returns the first match in module, type and constructor order.
            Dim module_ As [Module]
            Dim objType As Type
            Dim objConstructorInfo As ConstructorInfo
            For Each module_ In Reflector.Modules
                For Each objType In module_.GetTypes
                    For Each objConstructorInfo In objType.GetConstructors
                        If objConstructorInfo.GetParameters.Length = 1 Then
                            ' The test uses the exact runtime type, so a subclass of
                            ' ExceptionHandler needs a form whose constructor takes that subclass.
                            If objConstructorInfo.GetParameters()(0).ParameterType.Equals(Me.GetType) Then
                                Return objConstructorInfo
                            End If
                        End If
                    Next
                Next
            Next
            Return Nothing
        End Function


        ''' <summary>
        ''' Once mDoc exists, the Exc argument is ignored and the cached document is returned.
        ''' </summary>
        Private Function Exception2XML(ByRef Exc As Exception) As XmlDocument
            If mDoc Is Nothing Then
                Dim xmlSpecificExceptionData As XmlNode
                Dim xmlAssembliesInfo As XmlNode
                ' The tree is xml, holding exception, assemblies and an empty culture element, in
                ' that order.
                mDoc = New XmlDocument
                With mDoc
                    ''' XML-Aufbauen
                    xmlSpecificExceptionData = .AppendChild(.CreateNode(XmlNodeType.Element, _
                                                                        "xml", _
                                                                        "")).AppendChild(.CreateNode(XmlNodeType.Element, _
                                                                                                     "exception", _
                                                                                                     ""))
                    ' The "xml" element must already exist here, which is why it is appended
                    ' first.
                    xmlAssembliesInfo = .SelectSingleNode("xml").AppendChild(.CreateNode(XmlNodeType.Element, _
                                                                                         "assemblies", _
                                                                                         ""))
                    .SelectSingleNode("xml").AppendChild(.CreateNode(XmlNodeType.Element, _
                                                                     "culture", _
                                                                     ""))
                    '' Kopfdaten aufbauen
                    With xmlSpecificExceptionData
                        ''' Für jedes Exeption-thema einen neuen Node aufbauen!
                        ''' Dieser wird dann simultan mit befüllt
                        With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Element, "datetime", ""))
                            ' For Text nodes the given name is not used; only the text counts.
                            ' Each value ends with a line break, so InnerText reads as one value
                            ' per line.
                            With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Text, "datetime_def", ""))
                                .InnerText = Date.Now.ToString & vbCrLf
                            End With
                        End With
                        With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Element, "os", ""))
                            With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Text, "os_def", ""))
                                .InnerText = Environment.OSVersion.ToString & vbCrLf
                            End With
                        End With
                        With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Element, "user", ""))
                            With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Text, "user_def", ""))
                                If Environment.OSVersion.Platform = PlatformID.Win32Windows Then
                                    .InnerText = Environment.UserName & vbCrLf
                                Else
                                    .InnerText = "\\" & Environment.UserDomainName & "\" & Environment.UserName & vbCrLf
                                End If
                            End With
                        End With
                        With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Element, "computer", ""))
                            With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Text, "computer_def", ""))
                                ' Two line breaks leave an empty line between the machine data and
                                ' the message, in both InnerText and the printout.
                                .InnerText = Environment.MachineName & vbCrLf & vbCrLf
                            End With
                        End With
                        With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Element, "message", ""))
                            With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Text, "message_def", ""))
                                ' Decimal character references in the message become real
                                ' characters before storing, because the text node would otherwise
                                ' show them literally.
                                .InnerText = HtmlDecode(Exc.Message) & vbCrLf
                            End With
                        End With
                        With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Element, "type", ""))
                            With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Text, "type_def", ""))
                                .InnerText = Exc.GetType.FullName & vbCrLf
                            End With
                        End With
                        With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Element, "stack", ""))
                            With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Text, "stack_def", ""))
                                ' StackTrace is Nothing for an exception that was created but
                                ' never thrown.
                                If Exc.StackTrace Is Nothing Then
                                    .InnerText = "-no stacktrace-"
                                Else
                                    .InnerText = Exc.StackTrace.ToString & vbCrLf
                                End If
                            End With
                        End With
                        With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Element, "custom", ""))
                            With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Text, "custom_def", ""))
                                ' The Custom text is copied as it is now; appending to it after
                                ' the report exists has no effect on the report.
                                .InnerText = mCustomParts.ToString & vbCrLf
                            End With
                        End With
                    End With

                    '' Assemblies-Info
                    Dim objAssembly As [Assembly] = Reflector.Main()
                    With objAssembly
                        ' FileVersionInfo.ToString yields a multi-line listing of the file's
                        ' version fields, read from the main assembly's Location.
                        With xmlAssembliesInfo.AppendChild(mDoc.CreateNode(XmlNodeType.Element, "executing", ""))
                            With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Text, "executing_def", ""))
                                .InnerText = GetAssemblyVersion(objAssembly).ToString & vbCrLf
                            End With
                        End With
                        Dim objAssemblyName As AssemblyName
                        ' Lists the assemblies that the main assembly references, not the ones
                        ' loaded, one "assembly" element each.
                        For Each objAssemblyName In .GetReferencedAssemblies
                            With xmlAssembliesInfo.AppendChild(mDoc.CreateNode(XmlNodeType.Element, "assembly", ""))
                                With .AppendChild(.OwnerDocument.CreateNode(XmlNodeType.Text, objAssemblyName.Name, ""))
                                    ' FullName adds version, culture and public key token to the
                                    ' simple name.
                                    .InnerText = objAssemblyName.FullName & " " & vbCrLf
                                End With
                            End With
                        Next
                    End With
                End With
            End If
            Return mDoc
        End Function

#End Region


        Private mstrServerName As String = "localhost"
        Private mExc As Exception
        Private mDoc As XmlDocument
        ''' <summary>
        ''' Non-Nothing only while Print is running.
        ''' </summary>
        Private mPrintStream As StringReader
        ''' <summary>
        ''' Created with the handler, so Custom never returns Nothing.
        ''' </summary>
        Private mCustomParts As New StringBuilder


        ''' <summary>
        ''' Ruft die Exception ab, welche derzeit bearbeitet wird.
        ''' </summary>
        Public ReadOnly Property ExceptionToHandle() As Exception
            Get
                Return mExc
            End Get
        End Property


        ''' <summary>
        ''' Ruft das Exception-Protokoll als XML-Datei-Format ab.
        ''' </summary>
        ''' <remarks>
        ''' Tip: Das Protokoll mittels .Save([Dateiname]) als XML-File abspeicher
        ''' </remarks>
        Public ReadOnly Property Xml() As XmlDocument
            Get
                ' Only the property checks for a missing exception; in that case it returns
                ' Nothing instead of building a report.
                If mExc Is Nothing Then
                    Return Nothing
                Else
                    Return Exception2XML(mExc)
                End If
            End Get
        End Property


        ''' <summary>
        ''' Hier können in benutzerdefinierten Komponenten beliebige strings
        ''' an diesen StringBuilder gehangen werden.
        ''' Sie werden als Custom besonders markiert hochgereicht.
        ''' </summary>
        Public ReadOnly Property Custom() As StringBuilder
            Get
                Return mCustomParts
            End Get
        End Property

        #Region "ExceptionInfo"


        ''' <summary>
        ''' Shared, because it uses no handler state.
        ''' </summary>
        Private Shared Function HtmlDecode(ByVal pstrText As String) As String
            ' Matches only decimal references with one to three digits, e.g. "&#65;". Hexadecimal
            ' forms such as "&#x41;" and named entities such as "&amp;" stay unchanged.
            Dim strMatch As String = "\&\#[0-9]{1,3}\;"
            Dim rgX As New Regex(strMatch)
            Dim strValue As String
            Dim intValue As Integer

            Dim t As Match
            ' The pattern admits one to three decimal digits, so values from 0 to 999 reach ChrW.
            For Each t In rgX.Matches(pstrText)
                ' "&#65;" becomes "65;" and then "65", which ChrW turns into "A". Values up to 999
                ' are possible.
                strValue = t.Value.Substring(2)
                ' Drops the trailing ";" that the match always ends with.
                strValue = strValue.Substring(0, strValue.Length - 1)
                intValue = CInt(Val(strValue))
                strValue = ChrW(intValue)

                ' Replace changes every copy of this reference, so a later match with the same
                ' value finds nothing left to replace.
                pstrText = pstrText.Replace(t.Value, strValue)
            Next
            ' Runs after decoding, so a line feed written as a reference, "&#10;", is handled here
            ' too.
            pstrText = Tools.ReplaceSingleLF_With_CrLf(pstrText)
            Return pstrText
        End Function


        Private Function GetSubjectForException(ByRef Exc As Exception) As String
            ' Gives, for example, "Fehler: MyApp / mscorlib (System.IO.IOException)". A Source of
            ' Nothing adds nothing between the slashes.
            Return "Fehler: " & Tools.GetExeVersion.ProductName & _
                   " / " & _
                   Exc.Source & _
                   " (" & _
                   Exc.GetType.FullName & _
                   ")"
        End Function


        Private Function GetAssemblyVersion(ByVal pAssembly As [Assembly]) As FileVersionInfo
            ' Reads the version resource of the assembly's file on disk, not its AssemblyVersion
            ' attribute.
            Return FileVersionInfo.GetVersionInfo(pAssembly.Location)
        End Function

        #End Region

        #Region "Print"


        ''' <summary>
        ''' Called by PrintDocument once per page. It draws lines from the top margin down until the
        ''' bottom margin or the end of the text is reached.
        ''' </summary>
        Private Sub pd_PrintPage(ByVal sender As System.Object, ByVal ev As PrintPageEventArgs)
            Dim strLine As String = Nothing
            Dim sng_pos_y As Single = 0
            Dim sng_pos_x As Single = ev.MarginBounds.Left
            Dim objSize As SizeF
            Dim objSizeNeeded As SizeF
            sng_pos_y = ev.MarginBounds.Top
            Dim objFont As New Font("Arial", 10)
            Do While sng_pos_y < ev.MarginBounds.Bottom
                strLine = mPrintStream.ReadLine
                If strLine Is Nothing Then Exit Do
                ' An empty line draws nothing but still moves down one font line.
                If strLine.Length = 0 Then
                    sng_pos_y = sng_pos_y + objFont.GetHeight(ev.Graphics)
                Else
                    ' The width runs from the left margin to 50 units short of the page edge. The
                    ' height is only the space left on the page, so the measured height never
                    ' exceeds it.
                    objSize = New SizeF(ev.PageBounds.Width - _
                                        ev.MarginBounds.Left - _
                                        50, _
                                        ev.MarginBounds.Bottom - _
                                        sng_pos_y)
                    ' Measuring with a width limit gives the height after word wrap; a line that
                    ' wraps into three rows moves the position down three line heights.
                    objSizeNeeded = ev.Graphics.MeasureString(strLine, _
                                                              objFont, _
                                                              objSize, _
                                                              StringFormat.GenericDefault, _
                                                              0, _
                                                              0)
                    ev.Graphics.DrawString(strLine, _
                                           objFont, _
                                           Brushes.Black, _
                                           New RectangleF(sng_pos_x, _
                                                          sng_pos_y, _
                                                          objSizeNeeded.Width, _
                                                          objSizeNeeded.Height), _
                                           New StringFormat)
                    sng_pos_y = sng_pos_y + objSizeNeeded.Height
                End If
            Loop
            ' The font is created per page, so it is disposed per page.
            objFont.Dispose()
            ' Nothing means the reader is used up and the job ends. Otherwise the bottom margin
            ' stopped the loop, and another page call continues from the next line.
            If strLine Is Nothing Then
                ev.HasMorePages = False
            Else
                ev.HasMorePages = True
            End If
        End Sub

        #End Region


        ''' <summary>
        ''' Builds the report if needed and returns the same text used for the event log and mail
        ''' body.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Exception2XML(mExc).InnerText
        End Function
    End Class
End Namespace
