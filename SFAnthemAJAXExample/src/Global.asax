<%@ Application Inherits="SFAnthemAJAXExample.Global_asax" %>
