' Stand-in for the third-party licence ActiveX control (and the licence server behind it) that the
' demo Dialog hosts. It keeps the trial's state between runs in the registry (LocalMachine, under
' Software\<company>\<product>\Licence of this program's own assembly, so a new version or another
' host process sees the same trial). It stands for a licence server that refuses every key: nothing
' registers, RegisteredUser stays False, and it makes no key.
Namespace Global.Axactivelock1884
    Public Class AxActiveLock
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Private _lastRunDate As Date
        Private _counter As Integer
        Private _firstRunDate As Date
        Private _thisRunDate As Date

        ''' <summary>Reads the stored trial without counting a use (as frmSplash's lock does).</summary>
        Public Sub New()
            ReadStored(_counter, _firstRunDate, _lastRunDate)
            _thisRunDate = Now
        End Sub

        ' The designer's saved state of the ActiveX control; the stand-in has none to restore.
        Public Property OcxState As System.Windows.Forms.AxHost.State

        ''' <summary>The previous run's time, as stored before this run counted.</summary>
        Public ReadOnly Property LastRunDate As Date
            Get
                Return _lastRunDate
            End Get
        End Property

        ''' <summary>Uses so far, this one included once the hosting form has counted it.</summary>
        Public ReadOnly Property Counter As Integer
            Get
                Return _counter
            End Get
        End Property

        ''' <summary>Calendar days from the first run to the latest run time seen.</summary>
        Public ReadOnly Property UsedDays As Integer
            Get
                If _firstRunDate = Date.MinValue AndAlso _counter = 0 Then Return 0
                Dim latest As Date = If(_thisRunDate > _lastRunDate, _thisRunDate, _lastRunDate)
                Return CInt(DateDiff(DateInterval.Day, _firstRunDate, latest))
            End Get
        End Property

        ''' <summary>The licence server grants no registration, so no copy is ever registered.</summary>
        Public ReadOnly Property RegisteredUser As Boolean
            Get
                Return False
            End Get
        End Property

        Public Event Registration As EventHandler(Of __ActiveLock_RegistrationEvent)

        ''' <summary>Sends the key to the licence server; the server refuses every key.</summary>
        Public Sub Register(ByVal key As String)
            RaiseEvent Registration(Me, New __ActiveLock_RegistrationEvent With {.wasSuccessful = False})
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Counts one use. Only a hosting form's designer calls EndInit, and the program creates
        ''' the demo Dialog once a start, so one start counts once; a lock made with New alone
        ''' (frmSplash, Dialog1) only reads. The stored last run time never moves backwards, so a
        ''' clock set back is caught on every run until the clock passes it again.
        ''' </summary>
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            ReadStored(_counter, _firstRunDate, _lastRunDate)
            _thisRunDate = Now
            If _counter = 0 AndAlso _firstRunDate = Date.MinValue Then _firstRunDate = _thisRunDate
            If _counter < Integer.MaxValue Then _counter += 1
            WriteStored(_counter, _firstRunDate, If(_thisRunDate > _lastRunDate, _thisRunDate, _lastRunDate))
        End Sub

        Private Const ValueName As String = "Trial"

        Private Shared Function StoreKey() As Microsoft.Win32.RegistryKey
            Dim info As New Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(GetType(AxActiveLock).Assembly)
            Return Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\" & info.CompanyName & "\" & info.ProductName & "\Licence")
        End Function

        ''' <summary>
        ''' Reads the stored count, first and last run (ticks, "count|first|last"). With nothing
        ''' stored the trial is new; a value that cannot be read counts as a spent trial.
        ''' </summary>
        Private Shared Sub ReadStored(ByRef counter As Integer, ByRef firstRun As Date, ByRef lastRun As Date)
            counter = 0
            firstRun = Date.MinValue
            lastRun = Date.MinValue
            Dim raw As String = StoredValue
            If raw Is Nothing Then Return
            Dim parts() As String = raw.Split("|"c)
            Dim first, last As Long
            If parts.Length = 3 AndAlso Integer.TryParse(parts(0), counter) AndAlso counter >= 0 _
               AndAlso Long.TryParse(parts(1), first) AndAlso Long.TryParse(parts(2), last) _
               AndAlso first >= 0 AndAlso first <= last AndAlso last <= Date.MaxValue.Ticks Then
                firstRun = New Date(first)
                lastRun = New Date(last)
            Else
                counter = Integer.MaxValue
            End If
        End Sub

        Private Shared Sub WriteStored(ByVal counter As Integer, ByVal firstRun As Date, ByVal lastRun As Date)
            StoredValue = counter & "|" & firstRun.Ticks & "|" & lastRun.Ticks
        End Sub

        ''' <summary>The raw stored trial state (Nothing when none is stored).</summary>
        Private Shared Property StoredValue As String
            Get
                Using k = StoreKey()
                    Return CType(k.GetValue(ValueName), String)
                End Using
            End Get
            Set(ByVal value As String)
                Using k = StoreKey()
                    If value Is Nothing Then
                        k.DeleteValue(ValueName, False)
                    Else
                        k.SetValue(ValueName, value)
                    End If
                End Using
            End Set
        End Property

        ''' <summary>For tests only: the stored state, to keep and put back.</summary>
        Friend Shared Property StoredStateForTests As String
            Get
                Return StoredValue
            End Get
            Set(ByVal value As String)
                StoredValue = value
            End Set
        End Property

        ''' <summary>For tests only: stores a trial of the given count, first and last run.</summary>
        Friend Shared Sub SetStoredForTests(ByVal counter As Integer, ByVal firstRun As Date, ByVal lastRun As Date)
            WriteStored(counter, firstRun, lastRun)
        End Sub
    End Class

    Public Class __ActiveLock_RegistrationEvent
        Inherits EventArgs
        Public wasSuccessful As Boolean
    End Class
End Namespace
