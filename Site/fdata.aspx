<%@ Page Language="C#" Inherits="fdata" %>
