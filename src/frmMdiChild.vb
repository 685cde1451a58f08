''' <summary>
''' The base of the windows that open inside frmMain. Each sets Me.MdiParent = frmMain in its Load.
''' Under Mono, Load runs while the window is being created, and a parent given then leaves a stray
''' window behind whose messages end the program once the form is closed; so the parent is given
''' here, before the window is created, and the Load's own line then changes nothing.
''' </summary>
Public Class frmMdiChild
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If value AndAlso Me.MdiParent Is Nothing Then
            Me.MdiParent = frmMain
        End If
        MyBase.SetVisibleCore(value)
    End Sub

End Class
