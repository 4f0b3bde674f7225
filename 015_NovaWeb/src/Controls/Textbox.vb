' Extends the standard TextBox so that, when ReadOnly, it renders its HTML-encoded text in a span,
' or in a div for multiline mode, instead of an input element. TagKey picks the element,
' RenderBeginTag writes id and CssClass, and RenderContents writes the text; editable boxes take
' the base path unchanged.
Imports System.ComponentModel
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing

Namespace Controls

  <ToolboxData("<{0}:Textbox runat=server></{0}:Textbox>")> _
  <ToolboxBitmap(GetType(System.Web.UI.WebControls.TextBox))> _
  <DefaultProperty("Text")> _
  Public Class Textbox : Inherits System.Web.UI.WebControls.TextBox


    Protected Overrides ReadOnly Property TagKey() As HtmlTextWriterTag
      Get
        If Me.ReadOnly Then
          If Me.TextMode = TextBoxMode.MultiLine Then
            Return HtmlTextWriterTag.Div
          Else
            Return HtmlTextWriterTag.Span
          End If
        Else
          Return MyBase.TagKey
        End If
      End Get
    End Property

    Public Overrides Sub RenderControl(ByVal writer As System.Web.UI.HtmlTextWriter)

      ' The base RenderControl skips invisible controls; this branch repeats that check itself.
      If Me.ReadOnly AndAlso Me.Visible Then
        Me.RenderBeginTag(writer)
        Me.RenderContents(writer)
        Me.RenderEndTag(writer)
      Else
        MyBase.RenderControl(writer)
      End If

    End Sub

    Public Overrides Sub RenderBeginTag(ByVal writer As System.Web.UI.HtmlTextWriter)

      ' Only id and class are written in read-only mode; other attributes and styles are not
      ' rendered.
      If Me.ReadOnly Then
        writer.AddAttribute("id", Me.ClientID)
        If Not String.IsNullOrEmpty(Me.CssClass) Then
          writer.AddAttribute("class", Me.CssClass)
        End If

        writer.RenderBeginTag(Me.TagKey)
      Else
        MyBase.RenderBeginTag(writer)
      End If
    End Sub

    Protected Overrides Sub RenderContents(ByVal writer As System.Web.UI.HtmlTextWriter)

      If Me.ReadOnly Then

        If Me.TextMode = TextBoxMode.MultiLine Then
          ' Text is encoded first, then CRLF pairs become <br />; a lone LF stays a plain newline.
          ' Example: "a<b" CRLF "c" renders as a&lt;b<br />c.
          writer.Write(System.Web.HttpUtility.HtmlEncode(Me.Text).Replace(ControlChars.CrLf, "<br />"))
        Else
          writer.Write(System.Web.HttpUtility.HtmlEncode(Me.Text))
        End If
      Else
        MyBase.RenderContents(writer)
      End If

    End Sub
  End Class

End Namespace
