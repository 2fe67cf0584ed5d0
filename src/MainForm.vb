Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    'Erforderlich für den Windows Form-Designer
    Private _components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skip components when finalizing, since other managed objects may already be gone.
            If disposing AndAlso Not _components Is Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Base cleanup runs even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
