Imports System.Reflection

Public Class AssemblyInfo

    ' The product logo's file name under Img/.
    Public Shared Function GetProductLogo() As String
        Return "ProductLogo.png"
    End Function

    ' Product, version and copyright, from this assembly's attributes.
    Public Shared Function GetApplicationFooterNote() As String
        Dim asm As Assembly = GetType(AssemblyInfo).Assembly
        Return asm.GetCustomAttribute(Of AssemblyProductAttribute)().Product & " " & asm.GetName().Version.ToString() & " " &
            asm.GetCustomAttribute(Of AssemblyCopyrightAttribute)().Copyright
    End Function

End Class
