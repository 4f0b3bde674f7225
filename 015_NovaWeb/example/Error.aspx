<%@ Page %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Nova.Web error</title></head>
<body>
  <form id="form1" runat="server">
    <%-- A Notice without a StyleSheetManager on the page fails in its PreRender; the module
         Nova.Web.Modules.GlobalExceptionHandler reports the error (event log "NovaWebExample"). --%>
    <nova:Notice ID="notice" runat="server" NoticeType="Critical" Text="never shown" />
  </form>
</body>
</html>
