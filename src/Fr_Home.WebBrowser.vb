Option Explicit On

Imports Microsoft.Win32


Partial Public Class Fr_Home


    ''' <summary>
    ''' Public, unlike the other controls, so code outside the assembly can reach the browser;
    ''' AxWebBrowser is the ActiveX host for the Internet Explorer browser control.
    ''' </summary>
    Public WithEvents webbrowser As AxSHDocVw.AxWebBrowser

End Class
