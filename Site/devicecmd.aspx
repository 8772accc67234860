<%@ Page Language="C#" Inherits="devicecmd" %>
