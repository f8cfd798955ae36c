' Supplies new, empty TFileInfo instances for the SDK to fill through ReadComplex during
' deserialization.
Namespace SmartIMSLibrary
<System.Reflection.Obfuscation(Exclude:=True, ApplyToMembers:=False)> _
<RemObjects.SDK.ActivatorAttribute()> Public Class TFileInfo_Activator
    Inherits RemObjects.SDK.TypeActivator
    Public Overrides Function CreateInstance() As Object
        Return New TFileInfo()
    End Function
End Class
End Namespace
