<%@ Application Language="C#" Inherits="solrazo.Global" %>
