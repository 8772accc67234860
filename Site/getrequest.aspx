<%@ Page Language="C#" Inherits="getrequest" %>
