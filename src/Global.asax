<%@ Application Codebehind="Global.asax.vb" Inherits="LondonItalianRestaurants.Global_asax" Language="vb" %>
