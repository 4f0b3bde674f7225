' SOAP extension that reports web service exceptions through the channels set in the global
' exception handler configuration section. Initialize loads that section, checks it and caches it
' in application state under a fixed key, so later instances reuse it. ProcessMessage acts only
' after serialization and only when the message carries an exception; it takes the innermost
' exception and writes it to the event log and/or sends it by e-mail according to the PublishMedia
' flags. When the mail cannot be sent, the original exception still reaches the event log together
' with the mail error.
Imports System.Web.Services.Protocols


Namespace Soap.Extensions
	''' <summary>Fehlerbehandlungsroutine der Webservices des Gruppenverwaltungstools</summary>
	Public Class GlobalExceptionHandler
		Inherits SoapExtension

		Private mstrKey As String = "soap.extensions.globalexceptionhandler"
		Private mSection As Nova.Web.Modules.GlobalExceptionHandlerSection

		''' <summary>
		''' Both initializers return Nothing; Initialize ignores its argument and takes the section
		''' from application state instead.
		''' </summary>
		Public Overrides Function GetInitializer(ByVal serviceType As System.Type) _
			   As Object
			Return Nothing
		End Function

		Public Overrides Function GetInitializer( _
				ByVal methodInfo As LogicalMethodInfo, _
				ByVal attribute As SoapExtensionAttribute) _
			   As Object
			Return Nothing
		End Function

		Public Overrides Sub Initialize(ByVal initializer As Object)
			mSection = CType(System.Web.HttpContext.Current.Application(mstrKey), Nova.Web.Modules.GlobalExceptionHandlerSection)
			If (mSection Is Nothing) Then
				mSection = Nova.Web.Modules.GlobalExceptionHandlerSection.GetGlobalExceptionHandlerSection()
				mSection.CheckConfiguration()
				System.Web.HttpContext.Current.Application(mstrKey) = mSection
			End If
		End Sub

		Public Overrides Sub ProcessMessage(ByVal message As SoapMessage)
			Dim ex As Exception

			If (message.Stage = SoapMessageStage.AfterSerialize) Then
				If (message.Exception Is Nothing = False) Then
					ex = message.Exception.GetBaseException
					If (mSection.PublishMedia And Nova.Web.Modules.PublishMediaID.EventLog) = Nova.Web.Modules.PublishMediaID.EventLog Then
						PublishInToEventlog(ex)
					End If
					If (mSection.PublishMedia And Nova.Web.Modules.PublishMediaID.EMail) = Nova.Web.Modules.PublishMediaID.EMail Then
						SendExceptionEMail(ex)
					End If
				End If
			End If
		End Sub

		Protected Overridable Sub PublishInToEventlog(ByVal pException As Exception)
			System.Diagnostics.EventLog.WriteEntry( _
				mSection.EventLogSource, _
				Nova.Web.Modules.GlobalExceptionHandler.WebException2String( _
					pException, _
					System.Web.HttpContext.Current), _
				EventLogEntryType.Error)
		End Sub

		Protected Overridable Sub SendExceptionEMail(ByVal pException As Exception)
			Dim eMail As System.Net.Mail.MailMessage = Nothing, smtp As System.Net.Mail.SmtpClient = Nothing

			Try
				eMail = New System.Net.Mail.MailMessage
				With eMail
					.IsBodyHtml = False
					.From = New System.Net.Mail.MailAddress(mSection.EMailFrom)
					' EMailTo holds several recipients separated by semicolons, and each part
					' becomes its own To entry.
					For Each strAdress As String In mSection.EMailTo.Split(CType(";", Char))
						.To.Add(strAdress)
					Next
					.Subject = "Exception: " + pException.Source + " (" + pException.GetType().ToString() + ")"
					.Body = Nova.Web.Modules.GlobalExceptionHandler.WebException2String(pException, System.Web.HttpContext.Current)
				End With
				smtp = New System.Net.Mail.SmtpClient(mSection.EMailSmtpServer)
				smtp.Send(eMail)
				eMail.Dispose()
				eMail = Nothing
			Catch ex As Exception
				' When the event log is not already a publish channel, the original exception is
				' logged there first so it is not lost; the mail error is logged after it.
				If (mSection.PublishMedia And Nova.Web.Modules.PublishMediaID.EventLog) <> Nova.Web.Modules.PublishMediaID.EventLog Then
					PublishInToEventlog(pException)
				End If
				PublishInToEventlog(ex)
			Finally
				' Disposes whatever was created, whether sending succeeded or failed.
				If eMail IsNot Nothing Then eMail.Dispose()
				If smtp IsNot Nothing Then smtp.Dispose()
			End Try
		End Sub

	End Class
End Namespace
