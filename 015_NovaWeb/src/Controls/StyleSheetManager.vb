' Collects stylesheet resources for one page and emits them as link elements. A single instance
' stores itself in Page.Items during OnInit, and controls find it there through GetCurrent.
' Controls call RegisterStyleSheet before the page's PreRenderComplete event. At that event each
' collected URL becomes a child HtmlLink, rendered where the manager sits in the page.
Imports System.ComponentModel
Imports System.Web.UI
Imports System.Drawing

Namespace Controls

  ''' <summary>
  ''' Control, welches die Anbindung der benötigten StyleSheets an die Seite übernimmt
  ''' </summary>
  <ToolboxData("<{0}:StyleSheetManager Runat=server></{0}:StyleSheetManager>")> _
  <ToolboxBitmap(GetType(StyleSheetManager))> _
  Public Class StyleSheetManager : Inherits Control

    ''' <summary>
    ''' Filled lazily by the ScriptManager property; Tools.GetScriptManager throws if the page has
    ''' no ScriptManager.
    ''' </summary>
    Private mScriptManager As ScriptManager

    Private WithEvents mPage As Page

    ''' <summary>
    ''' Maps resource name to its web resource URL; keying by name keeps each stylesheet to a single
    ''' link.
    ''' </summary>
    Private mdictStyleSheets As New Dictionary(Of String, String)


    ''' <summary>
    '''  Gibt den aktuellen StyleSheetManager zurück
    ''' </summary>
    ''' <param name="pPage">Die Page, auf welcher der StyleSheetManager ermittelt werden soll</param>
    ''' <returns>
    ''' Den StyleSheetManager für die übergebene Page
    ''' </returns>
    Public Shared Function GetCurrent(ByVal pPage As Page) As StyleSheetManager
      If pPage Is Nothing Then Throw New ArgumentNullException("pPage")
      ' Page.Items is keyed by the manager type; returns Nothing when no manager has run its
      ' OnInit yet.
      Return CType(pPage.Items(GetType(StyleSheetManager)), StyleSheetManager)
    End Function

    ''' <summary>
    ''' ScriptManger des StyleSheetManagers
    ''' </summary>
    Private ReadOnly Property ScriptManager() As ScriptManager
      Get
        If mScriptManager Is Nothing Then
          mScriptManager = Nova.Web.Tools.GetScriptManager(Me)
        End If
        Return mScriptManager
      End Get
    End Property


    ''' <summary>
    ''' Registrierung einer StyleSheet-Ressource
    ''' </summary>
    Public Sub RegisterStyleSheet(ByVal pControl As Control, ByVal pstrResourceName As String)
      If pControl Is Nothing Then Throw New ArgumentNullException("pControl")
      If String.IsNullOrEmpty(pstrResourceName) Then Throw New ArgumentNullException("pstrResourceName")

      If Not mdictStyleSheets.ContainsKey(pstrResourceName) Then
        ' The URL is resolved against the calling control's type, so the resource is looked up in
        ' that control's assembly; a repeated name keeps the first URL.
        Me.mdictStyleSheets.Add(pstrResourceName, Page.ClientScript.GetWebResourceUrl(pControl.GetType(), pstrResourceName))
      End If
    End Sub

   
    Protected Overrides Sub OnInit(ByVal e As System.EventArgs)
      MyBase.OnInit(e)

      ' Assigning the WithEvents field hooks PreRenderComplete for this page.
      Me.mPage = Page

      If Not DesignMode Then
        ' Outside the designer, a second manager on the same page fails here.
        If StyleSheetManager.GetCurrent(Page) IsNot Nothing Then
          Throw New InvalidOperationException("There must be only one instance of StyleSheetManager per page.")
        Else
          Page.Items(GetType(StyleSheetManager)) = Me
        End If
      End If


    End Sub

    Private Sub mPage_PreRenderComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles mPage.PreRenderComplete
      ' Registrations arriving after this event produce no link.
      For Each stylesheet As String In mdictStyleSheets.Values
        Me.Controls.Add(GetStyleSheetLink(stylesheet))
      Next
    End Sub

    Private Function GetStyleSheetLink(ByVal pstrStyleSheet As String) As System.Web.UI.HtmlControls.HtmlLink
      Dim link As New System.Web.UI.HtmlControls.HtmlLink
      link.Href = pstrStyleSheet
      link.Attributes.Add("type", "text/css")
      link.Attributes.Add("rel", "stylesheet")
      Return link
    End Function

  End Class
End Namespace
