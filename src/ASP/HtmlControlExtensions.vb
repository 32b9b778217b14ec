Imports System.Runtime.CompilerServices
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP

    ''' <summary>Lets the compiled page set an attribute on an Html control, whose own SetAttribute is Protected.</summary>
    Friend Module HtmlControlExtensions

        <Extension()>
        Friend Sub SetAttribute(ByVal ctrl As HtmlControl, ByVal name As String, ByVal value As String)
            CType(ctrl, IAttributeAccessor).SetAttribute(name, value)
        End Sub

    End Module

End Namespace
