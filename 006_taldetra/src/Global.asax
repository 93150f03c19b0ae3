<%@ Application Language="C#" Inherits="taldetra.Global" %>
