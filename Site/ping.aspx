<%@ Page Language="C#" Inherits="ping" %>
