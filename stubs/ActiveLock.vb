Namespace Global.Axactivelock1884
    Public Class AxActiveLock
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize
        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public ReadOnly Property LastRunDate As Date
        Public ReadOnly Property Counter As Integer
        Public ReadOnly Property UsedDays As Integer
        Public ReadOnly Property RegisteredUser As Boolean
        Public Event Registration As EventHandler(Of __ActiveLock_RegistrationEvent)
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
    Public Class __ActiveLock_RegistrationEvent
        Inherits EventArgs
        Public wasSuccessful As Boolean
    End Class
End Namespace
