' Stand-in for mdsiComServer.ComServer, the COM server of the scanning device ("Majo" region of
' mdlCommon). The program only declares a variable of this type (m_ocx) and never calls a member,
' and there is no COM here, so the stand-in is a plain class with nothing in it.
Namespace mdsiComServer
    Public Class ComServer
    End Class
End Namespace
