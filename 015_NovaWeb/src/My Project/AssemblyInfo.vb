Imports System.Web.UI

' Style sheet of the Notice control, served through WebResource.axd (Notice.vb, StyleSheetManager.vb)
<Assembly: WebResource("Nova.Web.Controls.Notice.css", "text/css")>
