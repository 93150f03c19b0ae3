<%@ Application Language="C#" Inherits="vallavex.Global" %>
