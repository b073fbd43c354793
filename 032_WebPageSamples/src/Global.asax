<%@ Application Inherits="WebPageSamples.Global" %>
