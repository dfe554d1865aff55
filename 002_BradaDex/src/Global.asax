<%@ Application Language="C#" Inherits="BradaDex.Global" %>
