' Stand-in for Guifreaks.NavigationBar.NaviBandClientArea, the client area of a band of the
' Guifreaks navigation bar control. misaNix only places one in MdiPrincipal's designer
' (New NaviBandClientArea(Me.components), then Location, Name, Size, TabIndex), so here it is a
' plain Panel that joins the designer's component container.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Global.Guifreaks.NavigationBar

    Public Class NaviBandClientArea
        Inherits Panel

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>Like a designer component: it is added to the container, which disposes it.</summary>
        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub
    End Class

End Namespace
