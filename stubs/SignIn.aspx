<%@ Page Language="C#" Inherits="Stubs_SignIn" %>
