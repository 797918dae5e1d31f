' Declares an attribute usable on assemblies and classes, holding one public string field.
Imports WebSlicer
Namespace Global.RustemSoft.Skater
    <AttributeUsage(AttributeTargets.Assembly Or AttributeTargets.Class)>
    Public Class Skater_NET_Obfuscator
        Inherits Attribute

        Public control As String
    End Class
End Namespace
