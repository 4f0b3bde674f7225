<%@ Page %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Nova.Web example</title></head>
<body>
  <form id="form1" runat="server">
    <nova:StyleSheetManager ID="styles" runat="server" />
    <nova:Notice ID="notice" runat="server" NoticeType="Information" Caption="Nova.Web" Text="The notice box, the text boxes and the handlers of Nova.Web." />
    <p><nova:Textbox ID="name" runat="server" Text="editable" /></p>
    <p><nova:Textbox ID="fixedText" runat="server" ReadOnly="true" Text="read only" /></p>
    <p><a href="files/readme.txt">files/readme.txt</a> (FileHandler)</p>
    <p><img src="images/photo.png?scalingName=thumb" alt="photo" /> (ImageHandler, scaling "thumb")</p>
    <p><a href="Error.aspx">Error.aspx</a> raises an error that the exception module reports.</p>
  </form>
</body>
</html>
