Imports System.IO
Imports System.Net
Imports System.Text
Imports Nova.ApplicationUpdate.Wizard
Imports Nova.ApplicationUpdate.Customization

''' <summary>
''' Zentrale Klasse welche das gesamte Updateverfahren regelt.
'''   Befehlsablauf: Checken -> Downloaden -> Testen -> Installieren.
''' </summary>
''' <remarks>Die Klasse ist als Singleton implementiert. Es kann daher in einem Programm nur eine Instanz von Application
''' existieren. Der Zugrif erfolgt über die Shared Sub Current.</remarks>
Public Class Application
  Implements IDisposable
  Private mstrReport As String
  Private mContext As Context
  Private mFileList As Model.FileList
  Private mWizard As Wizard.Wizard
  Private mEnv As New UpdateEnvironment
  Private mCustomization As Customization.CustomizationManager

  ''' <summary>
  ''' Erstellt eine neue Instanz der Klasse.
  ''' Anwendung nur von Context aus!
  ''' </summary>
  ''' <remarks>Shared, da der Applikationkonstruktor nur aus der Subklasse Context aufgerufen werden kann.</remarks>
  Friend Sub New(ByVal pContext As Context)
    mContext = pContext
    'Customization setzen.
    Tools.WriteLogInfo("Update.Application.New() mit pContext: " & pContext.ToString)
    mCustomization = New Customization.CustomizationManager
    Tools.WriteLogInfo("Update.Application.New() mWizard = New Wizard.Wizard: " & pContext.ToString)
    mWizard = New Wizard.Wizard
    mWizard.Steps.Add(New Wizard.WizardStep(New frmUpdateStep1))
    mWizard.Steps.Add(New Wizard.WizardStep(New frmUpdateStep2))
    mWizard.Steps.Add(New Wizard.WizardStep(New frmUpdateStep3))
    mWizard.Steps.Add(New Wizard.WizardStep(New frmUpdateStep4))
  End Sub

  ''' <summary>
  ''' Liste der Dateien, welche upgedatet werden.
  ''' </summary>
  Public Property FileList() As Model.FileList
    Get
      Return mFileList
    End Get
    Set(ByVal value As Model.FileList)
      mFileList = value
    End Set
  End Property


  ''' <summary>
  ''' Einstellungen, welche zur Steuerung des Update Verfahrens dienen für jede Applikation
  ''' definiert werden sollen.
  ''' </summary>
  Public ReadOnly Property Context() As Context
    Get
      Return mContext
    End Get
  End Property


  ''' <summary>
  ''' Wizard mit welchem die Navigation durch den Updatevorgang durchgeführt wird.
  ''' </summary>
  Public ReadOnly Property Wizard() As Wizard.Wizard
    Get
      Return mWizard
    End Get
  End Property

  ''' <summary>
  ''' Betriebssystem und Applikationsspezifische Pfade.
  ''' </summary>
  Public ReadOnly Property Environment() As UpdateEnvironment
    Get
      Return mEnv
    End Get
  End Property


  ''' <summary>
  ''' Applikationsweit gültige Texte.
  ''' </summary>
  Public ReadOnly Property Customization() As Customization.CustomizationManager
    Get
      Return mCustomization
    End Get
  End Property

  ''' <summary>
  ''' XmlReport
  ''' </summary>
  Public Property Report() As String
    Get
      Return mstrReport
    End Get
    Set(ByVal value As String)
      mstrReport = value
    End Set
  End Property

  ''' <summary>
  ''' Start des Wizards und Updatevorganges.
  ''' </summary>
  Public Sub Start()
    'Scheint es ungünstig, dass der Wizard vollständig eine Statische Klasse ist, da so mehrere Applikationen oder Instanzen,
    'Konflikte untereinander provozieren. Programmtechnig sicher einfacher.
    Try
      'Update Hauptform laden, Startverfahren einleiten.
      mWizard.GoFirst()

      System.Windows.Forms.Application.Run()
    Catch ex As System.Reflection.TargetInvocationException
      HandleException(ex.InnerException)
    Catch ex As Exception
      HandleException(ex)
    End Try
  End Sub

  Public Sub DoRequest(ByVal requestName As String)
    Try
      With mContext

        If Not mContext.FireEvents Then Exit Sub

        Dim httpresponse As HttpWebResponse = .Execute(.UrlStringKomplett & "&event=" & requestName)
        If httpresponse.StatusCode <> HttpStatusCode.OK Then
          Throw New WebException("StatusCode: " & httpresponse.StatusCode & vbNewLine & "StatusDescription: " & httpresponse.StatusDescription)
        End If
        httpresponse.Close() ' gives the connection back: Mono keeps it (two per server) until the answer is closed, and the downloads then wait for ever
      End With
    Catch ex As Exception
      Throw
    End Try
  End Sub

  Public Sub RequestSetting()
    Try
      With mContext

        Dim httpresponse As HttpWebResponse = .Execute(.UrlStringKomplett & "&event=GetSettings")
        If httpresponse.Headers.Get("FireEvents") Is Nothing Then
          mContext.FireEvents = False
        Else
          mContext.FireEvents = (httpresponse.Headers.Get("FireEvents").ToUpper = "1")
        End If
        If httpresponse.StatusCode <> HttpStatusCode.OK Then
          Throw New WebException("StatusCode: " & httpresponse.StatusCode & vbNewLine & "StatusDescription: " & httpresponse.StatusDescription)
        End If
        httpresponse.Close() ' gives the connection back: Mono keeps it (two per server) until the answer is closed, and the downloads then wait for ever
      End With
    Catch ex As Exception
      Throw
    End Try
  End Sub


  ''' <summary>
  ''' Geladenes Update.Application Objekt.
  ''' </summary>
  Public Shared Function Current() As Application
    Return gApp
  End Function

  Public Shared Function ReadResponseString(ByVal antwort As System.Net.HttpWebResponse) As String
    Using sr As New System.IO.StreamReader(antwort.GetResponseStream())
      ReadResponseString = sr.ReadToEnd()
      sr.Close()
    End Using
  End Function
  ''' <summary>
  ''' Habe ich grade eingeführt um zu sehen, ob ich ein event auffangen kann,
  ''' dass die Application entladen wird.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    mWizard = Nothing
    mContext = Nothing
    GC.SuppressFinalize(Me)
  End Sub

  Friend Delegate Sub HandleExceptionDelegate(ByVal pEx As Exception)
  ''' <summary>
  ''' Callback welcher FehlerMeldungen abfängt
  ''' </summary>
  Friend Sub HandleExcpetionThreadSafe(ByVal pEx As Exception)
    'Save stay on main thread.
    Dim args(0) As Object
    args(0) = pEx
    Wizard.CurrentStep.Window.Invoke(New HandleExceptionDelegate(AddressOf Main.gApp.HandleException), args)
  End Sub

  Friend Sub HandleException(ByVal pEx As Exception)
    Dim strMessage As New StringBuilder
    If Not pEx.Message.Contains("StatusCode: 700") AndAlso
       Not (String.IsNullOrEmpty(Customization.GetString("Fehler_WebException"))) AndAlso
       pEx.GetType().Equals(GetType(WebException)) Then
      strMessage.AppendLine(Customization.GetString("Fehler_WebException"))
    End If
    strMessage.AppendLine(pEx.Message)
    If pEx.InnerException IsNot Nothing Then
      strMessage.AppendLine(pEx.InnerException.Message)
    End If
    MsgBox(strMessage.ToString, MsgBoxStyle.Critical, Nothing)
    System.Windows.Forms.Application.Exit()
  End Sub

End Class
