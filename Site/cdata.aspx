<%@ Page Language="C#" Inherits="cdata" %>
