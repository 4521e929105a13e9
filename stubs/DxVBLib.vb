' Stand-in for DxVBLib, the DirectX for Visual Basic type library (a Windows COM library):
' only the type that frmTheForm declares, with nothing on it.
Namespace Global.DxVBLib

    Public Class DirectInputDevice
    End Class

End Namespace
