' Renders a boxed notice message as a web control. Caption, text, severity and display switches
' are kept in ViewState so they survive postbacks, and each getter supplies a default when nothing
' is stored. During prerender the control registers its embedded stylesheet with the page's
' StyleSheetManager, which must already have placed itself in Page.Items in its own OnInit.
' Rendering writes an outer div with class nova-notice. Inside it goes a second div whose class
' follows NoticeType, holding an optional h1 caption and a p with the text. With AutoHide on,
' visibility is derived from whether Text is empty.
Imports System.ComponentModel
Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports System.Drawing

Namespace Controls


    <DefaultProperty("Text")> _
    <ToolboxData("<{0}:Notice runat=server></{0}:Notice>")> _
    <ToolboxBitmap(GetType(Notice))>
    Public Class Notice : Inherits WebControl


        <Bindable(True), Category("Appearance"), DefaultValue(""), Localizable(True)>
        Public Property Caption() As String

            Get
                ' CStr of a missing ViewState entry yields Nothing, which is mapped to an empty
                ' string so callers never see Nothing.
                Dim s As String = CStr(ViewState("Caption"))
                If s Is Nothing Then Return String.Empty Else Return s

            End Get

            Set(ByVal Value As String)
                ViewState("Caption") = Value
            End Set

        End Property


        <Bindable(True), Category("Appearance"), DefaultValue(""), Localizable(True)>
        Public Property Text() As String

            Get
                ' Same mapping as Caption; AutoHide relies on it because an unset Text reads as
                ' empty.
                Dim s As String = CStr(ViewState("Text"))
                If s Is Nothing Then Return String.Empty Else Return s

            End Get

            Set(ByVal Value As String)
                ViewState("Text") = Value
            End Set

        End Property


        <Bindable(True), Category("Appearance"), DefaultValue(GetType(NoticeTypeID), "Positiv")>
        Public Property NoticeType() As NoticeTypeID

            Get
                Dim ovalue As Object = ViewState("NoticeType")
                ' An unset entry reads as Positiv, matching the DefaultValue attribute above; a
                ' stored value is converted back to the enum.
                If ovalue Is Nothing Then Return NoticeTypeID.Positiv Else Return CType(ovalue, NoticeTypeID)

            End Get

            Set(ByVal Value As NoticeTypeID)
                ViewState("NoticeType") = Value
            End Set

        End Property

        <DefaultValue(True)>
        Public Property HTMLEncodText() As Boolean

            Get
                Dim ovalue As Object = ViewState("HTMLEncodText")
                ' Encoding is on unless explicitly switched off; when False, RenderContents writes
                ' Caption and Text as raw markup.
                If ovalue Is Nothing Then Return True Else Return CType(ovalue, Boolean)

            End Get

            Set(ByVal Value As Boolean)
                ViewState("HTMLEncodText") = Value
            End Set

        End Property

        <DefaultValue(False), Category("Appearance")>
        Public Property AutoHide() As Boolean

            Get
                Dim ovalue As Object = ViewState("AutoHide")
                If ovalue Is Nothing Then Return False Else Return CType(ovalue, Boolean)

            End Get

            Set(ByVal value As Boolean)
                ViewState("AutoHide") = value
            End Set

        End Property

        <DefaultValue(True), Category("Appearance")>
        Public Property ShowCaption() As Boolean

            Get
                Dim ovalue As Object = ViewState("ShowCaption")
                ' Unset means True, so the h1 caption is rendered by default.
                If ovalue Is Nothing Then Return True Else Return CType(ovalue, Boolean)

            End Get

            Set(ByVal Value As Boolean)
                ViewState("ShowCaption") = Value
            End Set

        End Property


        Public Overrides Property Visible() As Boolean
            Get
                ' With AutoHide set, the stored base Visible is ignored: an empty Text hides the
                ' control and any non-empty Text shows it, even after Visible = False was
                ' assigned; that assignment takes effect again only once AutoHide is off.
                If Me.AutoHide Then
                    If String.IsNullOrEmpty(Me.Text) Then Return False
                    Return True
                Else
                    Return MyBase.Visible
                End If
            End Get
            Set(ByVal value As Boolean)
                MyBase.Visible = value
            End Set
        End Property

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            ' Registration happens in PreRender so it precedes the manager's PreRenderComplete
            ' handler, which turns collected resources into link tags; GetCurrent returns whatever
            ' the manager stored in Page.Items during its OnInit.
            Dim scriptmanager As StyleSheetManager = StyleSheetManager.GetCurrent(Page)
            scriptmanager.RegisterStyleSheet(Me, "Nova.Web.Controls.Notice.css")
        End Sub


        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)

            ' In the designer the manager does not register itself, so the stylesheet link is
            ' written inline into the content instead.
            If MyBase.DesignMode Then
                Dim tpl As String = "<link rel='stylesheet' text='text/css' href='{0}' />"
                Dim path As String = Page.ClientScript.GetWebResourceUrl([GetType](), "Nova.Web.Controls.Notice.css")
                writer.Write(String.Format(tpl, path))
            End If

            Dim strCaption As String
            Dim strText As String
            ' Encoding runs before the fallbacks below, so the fallback values are written
            ' unencoded.
            If Me.HTMLEncodText Then
                strCaption = System.Web.HttpUtility.HtmlEncode(Me.Caption)
                strText = System.Web.HttpUtility.HtmlEncode(Me.Text)
            Else
                strCaption = Me.Caption
                strText = Me.Text
            End If

            ' Example: an empty Caption with NoticeType Critical renders the heading "Critical".
            If System.String.IsNullOrEmpty(strCaption) Then strCaption = Me.NoticeType.ToString
            ' Empty text falls back to a fixed German sentence rather than an empty paragraph.
            If System.String.IsNullOrEmpty(strText) Then strText = "Ich bin ein Blindtext"

            ' WriteBeginTag leaves the tag open so the class attribute can follow; the WriteLine
            ' of '>' below closes it.
            writer.WriteBeginTag("div")
            ' No Case Else: a NoticeType outside 1 to 4 writes the inner div without a class
            ' attribute.
            Select Case Me.NoticeType
                Case NoticeTypeID.Positiv
                    writer.WriteAttribute("class", "positiv")
                Case NoticeTypeID.Information
                    writer.WriteAttribute("class", "information")
                Case NoticeTypeID.Exclamation
                    writer.WriteAttribute("class", "exclamation")
                Case NoticeTypeID.Critical
                    writer.WriteAttribute("class", "critical")
            End Select

            writer.WriteLine(">"c)
            If Me.ShowCaption Then
                writer.WriteBeginTag("h1")
                writer.Write(">"c)
                writer.Write(strCaption)
                writer.WriteEndTag("h1")
                writer.WriteLine()
            End If
            writer.WriteBeginTag("p")
            writer.Write(">"c)
            writer.Write(strText)
            writer.WriteEndTag("p")
            writer.WriteLine()
            writer.WriteEndTag("div")

        End Sub

        Public Overrides Sub RenderBeginTag(ByVal writer As HtmlTextWriter)
            ' Adds the fixed outer class before the base writes the div start tag taken from
            ' TagKey; the inner div from RenderContents then sits inside it.
            writer.AddAttribute("class", "nova-notice")
            MyBase.RenderBeginTag(writer)

        End Sub


        Protected Overrides ReadOnly Property TagKey() As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        ''' <summary>
        ''' Numbering starts at 1, so a default zero value matches no member.
        ''' </summary>
        Public Enum NoticeTypeID
            Positiv = 1
            Information = 2
            Exclamation = 3
            Critical = 4
        End Enum

    End Class


End Namespace
