' Stand-in for DevComponents.DotNetBar, a commercial docking and toolbar library that no registry
' serves. Only the members that Web Slicer calls are here. Dock windows are stacked in the dock
' sites, each under its caption; the layout file is this stand-in's own plain text format, one
' line a window: site|name|caption|width|height.
Imports System.ComponentModel
Imports System.IO

Namespace Global.DevComponents.DotNetBar

    Public Enum eShortcut
        None
        F1
        CtrlA
        CtrlC
        CtrlV
        CtrlX
        CtrlZ
        Del
        Ins
    End Enum

    Public Enum eDotNetBarStyle
        OfficeXP
        Office2003
    End Enum

    Public Class BaseItem
        Public Property Name As String = ""
        Public Property Displayed As Boolean
    End Class

    Public Class DockContainerItem
        Inherits BaseItem
        Public Property Control As Control
    End Class

    ''' <summary>
    ''' A strip along one edge of the form that holds dock windows.
    ''' </summary>
    Public Class DockSite
        Inherits Panel

        Public Property BackgroundImageAlpha As Byte = 255

        Public Sub New()
            AutoScroll = True
        End Sub
    End Class

    Public Class DotNetBarManager
        Inherits Component

        Private ReadOnly windows As New List(Of DockContainerItem)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property AutoDispatchShortcuts As New List(Of eShortcut)
        Public Property TopDockSite As DockSite
        Public Property BottomDockSite As DockSite
        Public Property LeftDockSite As DockSite
        Public Property RightDockSite As DockSite
        Public Property DefinitionName As String
        Public Property ParentForm As Form
        Public Property Style As eDotNetBarStyle

        ''' <summary>
        ''' Raised with each DockContainerItem as sender, so the form can hand it its control.
        ''' </summary>
        Public Event ContainerLoadControl(ByVal sender As Object, ByVal e As EventArgs)

        Private Function SiteNamed(ByVal name As String) As DockSite
            Select Case name
                Case "Top" : Return TopDockSite
                Case "Bottom" : Return BottomDockSite
                Case "Left" : Return LeftDockSite
                Case Else : Return RightDockSite
            End Select
        End Function

        Public Sub LoadDefinition(ByVal fileName As String)
            For Each s As DockSite In {TopDockSite, BottomDockSite, LeftDockSite, RightDockSite}
                s.Controls.Clear()
            Next
            windows.Clear()
            For Each line As String In File.ReadAllLines(fileName)
                Dim f() As String = line.Split("|"c)
                If f.Length < 5 Then Continue For
                Dim item As New DockContainerItem With {.Name = f(1)}
                RaiseEvent ContainerLoadControl(item, EventArgs.Empty)
                If item.Control Is Nothing OrElse Not item.Displayed Then Continue For
                windows.Add(item)

                Dim window As New Panel With {.Tag = f(0), .Text = f(2), .Size = New Size(CInt(f(3)), CInt(f(4)))}
                Dim caption As New Label With {.Text = f(2), .Dock = DockStyle.Top, .Height = 18,
                    .BackColor = SystemColors.ActiveCaption, .ForeColor = SystemColors.ActiveCaptionText}
                item.Control.Dock = DockStyle.Fill
                window.Controls.Add(item.Control)
                window.Controls.Add(caption)

                Dim target As DockSite = SiteNamed(f(0))
                Dim vertical As Boolean = target Is LeftDockSite OrElse target Is RightDockSite
                window.Dock = If(vertical, DockStyle.Top, DockStyle.Left)
                target.Controls.Add(window)
                ' The first window of a site is docked first, so the file's order is kept.
                window.BringToFront()
                If vertical Then
                    target.Width = Math.Max(target.Width, CInt(f(3)))
                Else
                    target.Height = Math.Max(target.Height, CInt(f(4)))
                End If
            Next
        End Sub

        Public Sub SaveDefinition(ByVal fileName As String)
            Dim lines As New List(Of String)
            For Each item As DockContainerItem In windows
                Dim window As Control = item.Control.Parent
                lines.Add(String.Join("|", window.Tag, item.Name, window.Text, window.Width, window.Height))
            Next
            File.WriteAllLines(fileName, lines)
        End Sub

    End Class

End Namespace
