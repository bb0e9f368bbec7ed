Imports System.Security
Imports System.Runtime.InteropServices

#Region "SHELL32 API Declarations"

Namespace System.Security
    <SuppressUnmanagedCodeSecurity()> _
    Partial Class SafeNativeMethods
#End Region

    End Class
End Namespace
