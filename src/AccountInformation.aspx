<%@ Page Language="VB"
    EnableViewStateMac="true" AutoEventWireup="false" ViewStateEncryptionMode="Always" CodeBehind="AccountInformation.aspx.vb" Inherits="admin_passwordresetportal_privilegedaccounts_accountinformation" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
    <link href="~/App_Themes/stylesheet-8000.css" rel="stylesheet" type="text/css" />
<script type="text/javascript" src="/App_JScript/jquery-3.4.1.min.js"></script>
<script type="text/javascript" src="/App_JScript/cs_library-8806.min.js"></script>
    <title></title>
    <asp:Literal ID="litHead" runat="server"></asp:Literal>
<style type="text/css">
    html,body,form 
    { 
    /* We need to change the autoflow here compare to stylesheet-7000.css as we are using a table to wrap all content so the Password Strength image will scroll with the page. 
        To ensure the image scrolls we need 'position: absolute' on the wrapping table */
    overflow: auto; 
    padding: 0;
    margin: 0;
    height: 100%; 
} 
</style>
    <telerik:RadCodeBlock ID="RadCodeBlock2" runat="server">
<script type="text/javascript">
       
    //This code is used to provide a reference to the radwindow "wrapper"
    function GetRadWindow() {
        var oWindow = null;
        if (window.radWindow) oWindow = window.radWindow;
        else if (window.frameElement.radWindow) oWindow = window.frameElement.radWindow;
        return oWindow;
    }

    function Close_Window() {
        var oWindow = GetRadWindow();
        oWindow.close("Confirmed");
    }

	</script>
	</telerik:RadCodeBlock>
</head>
<body>
    <form id="form1" runat="server">
<telerik:RadScriptManager ID="RadScriptManager1"  AsyncPostBackTimeout="3600" runat="server">
    </telerik:RadScriptManager>
    <telerik:RadAjaxManager ID="RadAjaxManager1" AsyncPostBackTimeout="3600" runat="server">
    </telerik:RadAjaxManager>
    <div id="outerPageContainer" class="outerPageContainer">
        <telerik:RadAjaxPanel ID="MainPanel" runat="server" Width="100%" Height="100%" CssClass="mainPanel">
        <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
     <div id="paddingContainer" class="paddingContainer">
    <div class="title"><asp:Image ID="Image2" runat="server" ImageAlign="Baseline" 
                ImageUrl="~/images/black-information-16.png" />&nbsp;&nbsp;Privileged Account Information</div> 
    <div class="line" style="width: 300px;"></div>  
        If this Privileged Account credential will be used for resetting user's accounts, as opposed to being used for querying event logs, then there are certain permissions required on the domain to allow this to occur.
        <br /><br />
        In a standard Active Directory environment, an account in the Account Operators security group should generally be sufficient. It is possible however to modify default permissions in Active Directory, so please see your system administrators for more information.
         <br /><br />
         Please refer to the 'Privileged Account Credentials' section of the Password Reset Portal Manual (under the Help Menu) for more information.
     </div>
      </div>
            <div id="popupFooter" class="popupFooter">
        <asp:LinkButton ID="CloseButton" CssClass="stLink2" runat="server" Text="Close" CausesValidation="False" 
                    OnClientClick="Close_Window();" style="margin-right: 25px;"></asp:LinkButton>
    </div> 

    </telerik:RadAjaxPanel>
    </div>
    </form>
</body>
</html>
