<%@ Page Title="Register" Language="vb" AutoEventWireup="false" CodeBehind="Register.aspx.vb" Inherits="myproject.Register" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Register</title></head>
<body>
    <form runat="server">
        <p><a href="Default.aspx">Home</a></p>
        <h2>Register</h2>
        <asp:CreateUserWizard ID="RegisterUser" runat="server">
            <WizardSteps>
                <asp:CreateUserWizardStep ID="RegisterUserWizardStep" runat="server" />
                <asp:CompleteWizardStep runat="server" />
            </WizardSteps>
        </asp:CreateUserWizard>
    </form>
</body>
</html>
