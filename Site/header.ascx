<%@ Control Language="C#" AutoEventWireup="false" Inherits="header" %>
