' Wraps the Virtual PC COM automation object so callers reach its machines, networks, tasks, USB
' devices and host details through one class with index-based and name-based accessors. New
' creates the COM application object and caches its top-level collections in Shared fields, and
' most members then forward to that object or to a handle cached from it. The nested
' _VirtualMachineEx and _HostInfoEx wrappers read those same outer Shared fields, so _vmVirtualPC
' must be set, normally by New, before either is built. Because every field is Shared, all
' instances and all wrappers see the most recent lookup, and a second New repoints every one of
' them.
Imports Microsoft.VirtualPC.Interop

Public Class clsWVPC
    Inherits VMVirtualPC

    ''' <summary>
    ''' Built on the first read of HostInfo and then kept; a later New does not rebuild it, so it
    ''' keeps the host info handle read at that first access.
    ''' </summary>
    Private Shared _vmHostInfoEx As clsWVPC._HostInfoEx
    ''' <summary>
    ''' Last task fetched or assigned through Task; it is returned again whenever Task is given an
    ''' index of zero or less.
    ''' </summary>
    Private Shared _vmTask As IVMTask
    ''' <summary>
    ''' Last device fetched or assigned through USBDevice, returned again for an index of zero or
    ''' less.
    ''' </summary>
    Private Shared _vmUSBDevice As IVMUSBDevice
    ''' <summary>
    ''' Wrapper last built or assigned through VirtualMachine; it is reused while the requested key
    ''' matches _vmVMIdx.
    ''' </summary>
    Private Shared _vmVirtualMachineEx As clsWVPC._VirtualMachineEx
    ''' <summary>
    ''' Last network fetched or assigned through VirtualNetwork, returned again when the index
    ''' triggers no lookup.
    ''' </summary>
    Private Shared _vmVirtualNetwork As IVMVirtualNetwork
    ''' <summary>
    ''' The COM application object that the forwarding members call. New replaces it, and so does
    ''' the VirtualPC setter, but that setter leaves the collection handles below pointing at the
    ''' object New created.
    ''' </summary>
    Private Shared _vmVirtualPC As IVMVirtualPC = Nothing
    Private Shared _vmTasks As IVMTaskCollection = Nothing
    Private Shared _vmUSBDevices As IVMUSBDeviceCollection = Nothing
    ''' <summary>
    ''' Holds the last key passed to VirtualMachine, as a string. The value "-1" differs from any
    ''' positive index, so the first call, and the first after New or after a machine is created,
    ''' deleted, registered, unregistered or started, always builds a wrapper.
    ''' </summary>
    Private Shared _vmVMIdx As String = "-1"
    ''' <summary>
    ''' Used by _VirtualMachineEx when a machine is chosen by position rather than by name.
    ''' </summary>
    Private Shared _vmVirtualMachines As IVMVirtualMachineCollection = Nothing
    Private Shared _vmVirtualNetworks As IVMVirtualNetworkCollection = Nothing

    ''' <summary>
    ''' Builds a fresh COM application object and re-reads its collections. Since the fields are
    ''' Shared, constructing a second clsWVPC replaces the handles that every existing instance and
    ''' wrapper uses.
    ''' </summary>
    Public Sub New()
        ' Makes the next VirtualMachine call build a new wrapper against the new collection
        ' instead of returning one built from the previous object.
        _vmVMIdx = "-1"
        _vmVirtualPC = New VMVirtualPCClass
        ' Each collection handle is read here and nowhere else, so the numeric-index accessors
        ' keep using the handles obtained at construction, even after VirtualPC is set to another
        ' object.
        _vmVirtualMachines = _vmVirtualPC.VirtualMachines
        _vmVirtualNetworks = _vmVirtualPC.VirtualNetworks
        _vmUSBDevices = _vmVirtualPC.USBDeviceCollection
        _vmTasks = _vmVirtualPC.Tasks
    End Sub

    ''' <summary>
    ''' Swaps the COM object that the forwarding members call; the Shared collection handles and any
    ''' cached wrappers keep the earlier object's handles.
    ''' </summary>
    Public Property VirtualPC() As IVMVirtualPC
        Get
            Return _vmVirtualPC
        End Get
        Set(ByVal value As IVMVirtualPC)
            _vmVirtualPC = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only alias of VirtualPC.
    ''' </summary>
    Public ReadOnly Property App() As IVMVirtualPC
        Get
            Return VirtualPC
        End Get
    End Property

#Region "Public Properties"

    Public Function CreateDifferencingVirtualHardDisk(imagePath As String, parentPath As String) As VMTask
        ' The Catch only rethrows with Throw, which keeps the original stack trace, so COM errors
        ' reach the caller unchanged; the same pattern recurs in the forwarding methods below.
        Try
            Return _vmVirtualPC.CreateDifferencingVirtualHardDisk(imagePath, parentPath)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function CreateDynamicVirtualHardDisk(imagePath As String, size As Integer) As VMTask
        Try
            Return _vmVirtualPC.CreateDynamicVirtualHardDisk(imagePath, size)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function CreateFixedVirtualHardDisk(imagePath As String, size As Integer) As VMTask
        Try
            Return _vmVirtualPC.CreateFixedVirtualHardDisk(imagePath, size)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub CreateFloppyDiskImage(imagePath As String, imageType As VMFloppyDiskImageType)
        Try
            _vmVirtualPC.CreateFloppyDiskImage(imagePath, imageType)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Function CreateVirtualMachine(configurationName As String, configurationPath As String) As VMVirtualMachine
        Try
            ' Cleared before the COM call, so the cached VirtualMachine wrapper is dropped even if
            ' creation throws; once the collection changes, a numeric key may no longer name the
            ' same machine.
            _vmVMIdx = "-1"
            Return _vmVirtualPC.CreateVirtualMachine(configurationName, configurationPath)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Property DefaultVMConfigurationPath() As String
        Get
            Return _vmVirtualPC.DefaultVMConfigurationPath
        End Get
        Set(ByVal value As String)
            _vmVirtualPC.DefaultVMConfigurationPath = value
        End Set
    End Property

    Public Sub DeleteVirtualMachine(VirtualMachine As VMVirtualMachine)
        Try
            ' Reset before deleting, so a later VirtualMachine call with the same key looks the
            ' machine up again instead of returning a wrapper that still holds the deleted
            ' machine's handles.
            _vmVMIdx = "-1"
            _vmVirtualPC.DeleteVirtualMachine(VirtualMachine)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Forwards the name lookup directly; the string-keyed path of VirtualMachine reaches the same
    ''' COM method through _VirtualMachineEx but also caches the result.
    ''' </summary>
    Public Function FindVirtualMachine(configurationName As String) As VMVirtualMachine
        Try
            Return _vmVirtualPC.FindVirtualMachine(configurationName)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindVirtualNetwork(virtualNetworkName As String) As VMVirtualNetwork
        Try
            Return _vmVirtualPC.FindVirtualNetwork(virtualNetworkName)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetConfigurationValue(preferenceKey As String) As Object
        Try
            Return _vmVirtualPC.GetConfigurationValue(preferenceKey)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The search paths argument and the Object result pass through in whatever shape the COM
    ''' method takes and returns; no conversion happens here.
    ''' </summary>
    Public Function GetDVDFiles(inAdditionalSearchPaths As Object) As Object
        Try
            Return _vmVirtualPC.GetDVDFiles(inAdditionalSearchPaths)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetFloppyDiskFiles(inAdditionalSearchPaths As Object) As Object
        Try
            Return _vmVirtualPC.GetFloppyDiskFiles(inAdditionalSearchPaths)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetFloppyDiskImageType(imagePath As String) As VMFloppyDiskImageType
        Try
            Return _vmVirtualPC.GetFloppyDiskImageType(imagePath)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetHardDisk(imagePath As String) As VMHardDisk
        Try
            Return _vmVirtualPC.GetHardDisk(imagePath)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetHardDiskFiles(inAdditionalSearchPaths As Object) As Object
        Try
            Return _vmVirtualPC.GetHardDiskFiles(inAdditionalSearchPaths)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetVirtualMachineFiles(inAdditionalSearchPaths As Object, inExcludedRegisteredVMs As Boolean) As Object
        Try
            Return _vmVirtualPC.GetVirtualMachineFiles(inAdditionalSearchPaths, inExcludedRegisteredVMs)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Creates the host wrapper only on the first read and returns the same wrapper afterwards. It
    ''' returns Nothing when the wrapper holds no host info, and because the wrapper stays cached in
    ''' that case too, later reads keep returning Nothing until its VMHostInfo is set.
    ''' </summary>
    Public ReadOnly Property HostInfo() As VMHostInfo
        Get
            If IsNothing(_vmHostInfoEx) Then
                _vmHostInfoEx = New clsWVPC._HostInfoEx
            End If
            If Not IsNothing(_vmHostInfoEx.VMHostInfo) Then
                Return _vmHostInfoEx
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' This and the other limit properties read the COM object on every access; nothing is cached.
    ''' </summary>
    Public ReadOnly Property MaximumFloppyDrivesPerVM() As Integer
        Get
            Return _vmVirtualPC.MaximumFloppyDrivesPerVM
        End Get
    End Property

    Public ReadOnly Property MaximumMemoryPerVM() As Integer
        Get
            Return _vmVirtualPC.MaximumMemoryPerVM
        End Get
    End Property

    Public ReadOnly Property MaximumNetworkAdaptersPerVM() As Integer
        Get
            Return _vmVirtualPC.MaximumNetworkAdaptersPerVM
        End Get
    End Property

    Public ReadOnly Property MaximumNumberOfIDEBuses() As Integer
        Get
            Return _vmVirtualPC.MaximumNumberOfIDEBuses
        End Get
    End Property

    Public ReadOnly Property MaximumParallelPortsPerVM() As Integer
        Get
            Return _vmVirtualPC.MaximumParallelPortsPerVM
        End Get
    End Property

    Public ReadOnly Property MaximumSerialPortsPerVM() As Integer
        Get
            Return _vmVirtualPC.MaximumSerialPortsPerVM
        End Get
    End Property

    Public ReadOnly Property MinimumMemoryPerVM() As Integer
        Get
            Return _vmVirtualPC.MinimumMemoryPerVM
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return _vmVirtualPC.Name
        End Get
    End Property

    ''' <summary>
    ''' Like CreateVirtualMachine, it clears the cached key before the call, so the next
    ''' VirtualMachine lookup is rebuilt against the changed collection.
    ''' </summary>
    Public Function RegisterVirtualMachine(configurationName As String, configurationPath As String) As VMVirtualMachine
        Try
            _vmVMIdx = "-1"
            Return _vmVirtualPC.RegisterVirtualMachine(configurationName, configurationPath)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub RemoveConfigurationValue(preferenceKey As String)
        Try
            _vmVirtualPC.RemoveConfigurationValue(preferenceKey)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Passes the COM value through unconverted in both directions.
    ''' </summary>
    Public Property SearchPaths() As Object
        Get
            Return _vmVirtualPC.SearchPaths
        End Get
        Set(ByVal value As Object)
            _vmVirtualPC.SearchPaths = value
        End Set
    End Property

    Public Sub SetConfigurationValue(preferenceKey As String, preferenceValue As Object)
        Try
            _vmVirtualPC.SetConfigurationValue(preferenceKey, preferenceValue)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public ReadOnly Property SuggestedMaximumMemoryPerVM() As Integer
        Get
            Return _vmVirtualPC.SuggestedMaximumMemoryPerVM
        End Get
    End Property

    Public ReadOnly Property SupportDrivers() As IVMSupportDriverCollection
        Get
            Return _vmVirtualPC.SupportDrivers
        End Get
    End Property

    ''' <summary>
    ''' Returns the collection read in New, not a fresh read of _vmVirtualPC.Tasks.
    ''' </summary>
    Public ReadOnly Property Tasks() As IVMTaskCollection
        Get
            Return _vmTasks
        End Get
    End Property

    ''' <summary>
    ''' Default property, so an instance can be indexed directly, as in w(1). A positive index
    ''' fetches that item from the cached Tasks collection and stores it. Zero or a negative number
    ''' skips the lookup and returns the task last fetched or assigned, which is Nothing if there
    ''' has been none.
    ''' </summary>
    Default Public Property Task(index As Object) As IVMTask
        Get
            ' The comparison with 0 is late-bound on Object, so index must be a number or a string
            ' that converts to one, such as "2".
            If index > 0 Then
                _vmTask = _vmTasks.Item(index)
            End If
            Return _vmTask
        End Get
        Set(ByVal value As IVMTask)
            _vmTask = value
        End Set
    End Property

    Public ReadOnly Property UnconnectedNetworkAdapters() As IVMNetworkAdapterCollection
        Get
            Return _vmVirtualPC.UnconnectedNetworkAdapters
        End Get
    End Property

    ''' <summary>
    ''' This member has no Try block, but the effect matches the others: the cache key is reset
    ''' first and any COM exception reaches the caller.
    ''' </summary>
    Public Sub UnregisterVirtualMachine(VirtualMachine As VMVirtualMachine)
        _vmVMIdx = "-1"
        _vmVirtualPC.UnregisterVirtualMachine(VirtualMachine)
    End Sub

    Public ReadOnly Property UpTime() As Integer
        Get
            Return _vmVirtualPC.UpTime
        End Get
    End Property

    ''' <summary>
    ''' Returns the USB collection cached in New.
    ''' </summary>
    Public ReadOnly Property USBDeviceCollection() As IVMUSBDeviceCollection
        Get
            Return _vmUSBDevices
        End Get
    End Property

    ''' <summary>
    ''' Uses the same select-and-cache rule as Task: a positive index fetches and stores an item,
    ''' and anything else returns the last stored device.
    ''' </summary>
    Public Property USBDevice(Index As Object) As IVMUSBDevice
        Get
            If Index > 0 Then
                _vmUSBDevice = _vmUSBDevices.Item(Index)
            End If
            Return _vmUSBDevice
        End Get
        Set(ByVal value As IVMUSBDevice)
            _vmUSBDevice = value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return _vmVirtualPC.Version
        End Get
    End Property

    ''' <summary>
    ''' Returns the machine collection cached in New.
    ''' </summary>
    Public ReadOnly Property VirtualMachines() As IVMVirtualMachineCollection
        Get
            Return _vmVirtualMachines
        End Get
    End Property

    ''' <summary>
    ''' Takes a positive number for a position in the collection or a non-empty string for a
    ''' configuration name. The key is kept as text and compared late-bound, so 2 and "2" count as
    ''' the same key: after VirtualMachine("2"), which looks a machine up by name, a call to
    ''' VirtualMachine(2) reuses that wrapper. The setter stores a wrapper without touching
    ''' _vmVMIdx, so the next read with the last key returns the assigned wrapper.
    ''' </summary>
    Public Property VirtualMachine(Index As Object) As clsWVPC._VirtualMachineEx
        Get
            ' The wrapper is rebuilt only when the key differs from the one used last time, so
            ' calling VirtualMachine(2) twice in a row, with no new clsWVPC and no machine
            ' created, deleted or started between, returns the same wrapper without a new lookup.
            ' Because _VirtualMachineEx keeps its handles in Shared fields, building one for a new
            ' key also repoints every wrapper handed out earlier.
            If _vmVMIdx <> Index Then
                _vmVirtualMachineEx = New clsWVPC._VirtualMachineEx(Index)
            End If
            ' Recorded only after the wrapper is built, so if the constructor throws, the previous
            ' key stays and the next call tries again.
            _vmVMIdx = CStr(Index)
            ' This checks the Shared machine handle, which a key of 0 or an empty string leaves at
            ' whatever an earlier lookup stored, so such a key can return a wrapper for the
            ' previously selected machine.
            If Not IsNothing(_vmVirtualMachineEx.VirtualMachine) Then
                Return _vmVirtualMachineEx
            End If
            Return Nothing
        End Get
        Set(ByVal value As clsWVPC._VirtualMachineEx)
            _vmVirtualMachineEx = value
        End Set
    End Property

    ''' <summary>
    ''' Parameterless overload that returns the collection; VM(Index) below forwards to
    ''' VirtualMachine, including its caching.
    ''' </summary>
    Public ReadOnly Property VM() As IVMVirtualMachineCollection
        Get
            Return VirtualMachines
        End Get
    End Property

    Public Property VM(Index As Object) As clsWVPC._VirtualMachineEx
        Get
            Return VirtualMachine(Index)
        End Get
        Set(ByVal value As clsWVPC._VirtualMachineEx)
            VirtualMachine(Index) = value
        End Set
    End Property

    Public ReadOnly Property VirtualNetworks() As IVMVirtualNetworkCollection
        Get
            Return _vmVirtualNetworks
        End Get
    End Property

    ''' <summary>
    ''' A String index is looked up by network name through the COM object, and any other index by
    ''' position in the collection read in New. An empty string, or a number of zero or less,
    ''' performs no lookup and returns the network last fetched or assigned.
    ''' </summary>
    Public Property VirtualNetwork(index As Object) As IVMVirtualNetwork
        Get
            ' The test is on the runtime type name, so a String holding digits, such as "3", takes
            ' the name path and is never used as a position.
            If index.GetType().ToString() = "System.String" Then
                If VisualBasicHelpers.ValueOrDefault(index, "") <> "" Then
                    _vmVirtualNetwork = _vmVirtualPC.FindVirtualNetwork(index)
                End If
            ElseIf index > 0 Then
                _vmVirtualNetwork = _vmVirtualNetworks.Item(index)
            End If
            Return _vmVirtualNetwork
        End Get
        Set(ByVal value As IVMVirtualNetwork)
            _vmVirtualNetwork = value
        End Set
    End Property

#End Region ' "Public Properties"

#Region "Public Events"

    ''' <summary>
    ''' Shadows hides the inherited events of the same names, so a handler attached through a
    ''' clsWVPC reference binds to these declarations and not to the base class's events.
    ''' </summary>
    Public Shadows Event OnEventLogged As IVMVirtualPCEvents_OnEventLoggedEventHandler
    Public Shadows Event OnHeartbeatStopped As IVMVirtualPCEvents_OnHeartbeatStoppedEventHandler
    Public Shadows Event OnServiceEvent As IVMVirtualPCEvents_OnServiceEventEventHandler
    Public Shadows Event OnVMStateChange As IVMVirtualPCEvents_OnVMStateChangeEventHandler

#End Region ' Public Events

    ''' <summary>
    ''' Exposes host hardware and operating-system details from the VMHostInfo handle the COM object
    ''' returned when the wrapper was built. The handle is Shared, so all instances read the same
    ''' one, and only a new _HostInfoEx or the VMHostInfo setter replaces it.
    ''' </summary>
    Public Class _HostInfoEx
        Inherits VMHostInfo

        ''' <summary>
        ''' Every property below reads through this handle; it is set only by New and by the
        ''' VMHostInfo setter.
        ''' </summary>
        Private Shared _vmVMHostInfo As VMHostInfo = Nothing

        Public Sub New()
            ' Reads the outer class's Shared _vmVirtualPC, so it depends on a clsWVPC having been
            ' constructed first.
            _vmVMHostInfo = _vmVirtualPC.HostInfo
        End Sub

        Public Property VMHostInfo() As VMHostInfo
            Get
                Return _vmVMHostInfo
            End Get
            Set(ByVal value As VMHostInfo)
                _vmVMHostInfo = value
            End Set
        End Property

#Region "Public Properties"

        Public ReadOnly Property LogicalProcessorCount As Integer
            Get
                Return _vmVMHostInfo.LogicalProcessorCount
            End Get
        End Property

        Public ReadOnly Property PhysicalProcessorCount As Integer
            Get
                Return _vmVMHostInfo.PhysicalProcessorCount
            End Get
        End Property

        Public ReadOnly Property ProcessorFeaturesString() As String
            Get
                Return _vmVMHostInfo.ProcessorFeaturesString
            End Get
        End Property

        Public ReadOnly Property ProcessorManufacturerString() As String
            Get
                Return _vmVMHostInfo.ProcessorManufacturerString
            End Get
        End Property

        Public ReadOnly Property ProcessorSpeed() As Integer
            Get
                Return _vmVMHostInfo.ProcessorSpeed
            End Get
        End Property

        Public ReadOnly Property ProcessorSpeedString() As String
            Get
                Return _vmVMHostInfo.ProcessorSpeedString
            End Get
        End Property

        Public ReadOnly Property ProcessorVersionString() As String
            Get
                Return _vmVMHostInfo.ProcessorVersionString
            End Get
        End Property

        Public ReadOnly Property MMX As Boolean
            Get
                Return _vmVMHostInfo.MMX
            End Get
        End Property

        Public ReadOnly Property ThreeDNow As Boolean
            Get
                Return _vmVMHostInfo.ThreeDNow
            End Get
        End Property

        Public ReadOnly Property SSE As Boolean
            Get
                Return _vmVMHostInfo.SSE
            End Get
        End Property

        Public ReadOnly Property SSE2 As Boolean
            Get
                Return _vmVMHostInfo.SSE2
            End Get
        End Property

        Public ReadOnly Property Memory As Object
            Get
                Return _vmVMHostInfo.Memory
            End Get
        End Property

        Public ReadOnly Property MemoryTotalString() As String
            Get
                Return _vmVMHostInfo.MemoryTotalString
            End Get
        End Property

        Public ReadOnly Property MemoryAvail() As Object
            Get
                Return _vmVMHostInfo.MemoryAvail
            End Get
        End Property

        Public ReadOnly Property MemoryAvailString() As String
            Get
                Return _vmVMHostInfo.MemoryAvailString
            End Get
        End Property

        ''' <summary>
        ''' Turns each numeric drive code in the COM array into a drive letter with a colon, giving
        ''' a String array with the same bounds as the source.
        ''' </summary>
        Public ReadOnly Property DVDDrives() As Object
            Get
                Dim i As Integer
                Dim lArr() As Object
                Dim dvdLetters(0) As String

                ' DirectCast needs the COM value to already be an Object array; any other array
                ' type throws InvalidCastException.
                lArr = DirectCast(_vmVMHostInfo.DVDDrives, Object())
                ' Sized from the source so that positions line up one to one. An empty source has
                ' UBound -1, and ReDim to -1 gives a zero-length array, so the loop does not run
                ' and an empty array is returned.
                ReDim dvdLetters(UBound(lArr))
                For i = LBound(lArr) To UBound(lArr)
                    ' Chr maps the code to its character, so an entry of 68 becomes "D:".
                    dvdLetters(i) = Chr(lArr(i)) & ":"
                Next

                Return dvdLetters
            End Get
        End Property

        ''' <summary>
        ''' Uses the same conversion as DVDDrives, so an entry of 65 becomes "A:".
        ''' </summary>
        Public ReadOnly Property FloppyDrives() As Object
            Get
                Dim i As Integer
                Dim lArr() As Object
                Dim floppyLetters(0) As String

                lArr = DirectCast(_vmVMHostInfo.FloppyDrives, Object())
                ReDim floppyLetters(UBound(lArr))
                For i = LBound(lArr) To UBound(lArr)
                    floppyLetters(i) = Chr(lArr(i)) & ":"
                Next

                Return floppyLetters
            End Get
        End Property

        Public ReadOnly Property OperatingSystem() As String
            Get
                Dim s As String

                s = _vmVMHostInfo.OperatingSystem
                ' The COM string carries the HTML entity for the registered sign. It is replaced
                ' with "(R)" so the name reads as plain text, e.g. "Windows&reg; 7" becomes
                ' "Windows(R) 7". Other entities are left as they are.
                s = s.Replace("&reg;", "(R)")

                Return s
            End Get
        End Property

        Public ReadOnly Property OSMajorVersion() As Integer
            Get
                Return _vmVMHostInfo.OSMajorVersion
            End Get
        End Property

        Public ReadOnly Property OSMinorVersion() As Integer
            Get
                Return _vmVMHostInfo.OSMinorVersion
            End Get
        End Property

        Public ReadOnly Property OSServicePackString() As String
            Get
                Return _vmVMHostInfo.OSServicePackString
            End Get
        End Property

        Public ReadOnly Property OSVersionString() As String
            Get
                Return _vmVMHostInfo.OSVersionString
            End Get
        End Property

        Public ReadOnly Property UTCTime As Date
            Get
                Return _vmVMHostInfo.UTCTime
            End Get
        End Property

#End Region ' "Public Properties"

#Region "Undocumented Public Properites"

        ''' <summary>
        ''' These pass the COM values through unchanged, as Object or String.
        ''' </summary>
        Public ReadOnly Property NetworkAdapters() As Object
            Get
                Return _vmVMHostInfo.NetworkAdapters
            End Get
        End Property

        Public ReadOnly Property NetworkAddresses() As Object
            Get
                Return _vmVMHostInfo.NetworkAddresses
            End Get
        End Property

        Public ReadOnly Property ParallelPort() As String
            Get
                Return _vmVMHostInfo.ParallelPort
            End Get
        End Property

        Public ReadOnly Property SerialPorts() As String
            Get
                Return _vmVMHostInfo.SerialPorts
            End Get
        End Property

#End Region ' "Undocumented Public Properites"

    End Class

    ''' <summary>
    ''' Wraps one virtual machine, chosen in the constructor by name or by position, and caches its
    ''' device collections and sub-objects. Every field is Shared, so building a new instance
    ''' overwrites the handles that every earlier instance reads. The indexed device accessors
    ''' follow the same rule as Task in the outer class: a positive index fetches and stores an
    ''' item, and anything else returns the last one stored.
    ''' </summary>
    Public Class _VirtualMachineEx
        Inherits VMVirtualMachine

        ''' <summary>
        ''' Set by the constructor only when its lookup runs. With a key of 0 or an empty string it
        ''' keeps the previous machine, and the constructor then re-reads the handles from that
        ''' machine.
        ''' </summary>
        Private Shared _vmVirtualMachine As IVMVirtualMachine = Nothing
        ''' <summary>
        ''' Filled only by the HardDisk getter, from the connection currently held in
        ''' _vmHardDiskConnection.
        ''' </summary>
        Private Shared _vmHardDisk As IVMHardDisk = Nothing
        Private Shared _vmAccountant As IVMAccountant = Nothing
        Private Shared _vmDisplay As IVMDisplay = Nothing
        Private Shared _vmDVDDrives As IVMDVDDriveCollection = Nothing
        Private Shared _vmDVDDrive As IVMDVDDrive = Nothing
        Private Shared _vmFloppyDrives As IVMFloppyDriveCollection = Nothing
        Private Shared _vmFloppyDrive As IVMFloppyDrive = Nothing
        Private Shared _vmGuestOS As IVMGuestOS = Nothing
        Private Shared _vmHardDiskConnections As IVMHardDiskConnectionCollection = Nothing
        Private Shared _vmHardDiskConnection As IVMHardDiskConnection = Nothing
        Private Shared _vmKeyboard As IVMKeyboard = Nothing
        Private Shared _vmMouse As IVMMouse = Nothing
        Private Shared _vmNetworkAdapters As IVMNetworkAdapterCollection = Nothing
        Private Shared _vmNetworkAdapter As IVMNetworkAdapter = Nothing
        Private Shared _vmParallelPorts As IVMParallelPortCollection = Nothing
        Private Shared _vmParallelPort As IVMParallelPort = Nothing
        Private Shared _vmSerialPorts As IVMSerialPortCollection = Nothing
        Private Shared _vmSerialPort As IVMSerialPort = Nothing

        ''' <summary>
        ''' A String key goes to FindVirtualMachine by configuration name, and any other key goes by
        ''' position to the collection read in clsWVPC.New. When the lookup yields Nothing, the
        ''' handles below are left as they were. The single-item caches, such as _vmDVDDrive and
        ''' _vmHardDiskConnection, are never reset here, so they keep items from whichever machine
        ''' was wrapped when they were fetched.
        ''' </summary>
        Public Sub New(Index As Object)
            If Index.GetType().ToString() = "System.String" Then
                If VisualBasicHelpers.ValueOrDefault(Index, "") <> "" Then
                    _vmVirtualMachine = _vmVirtualPC.FindVirtualMachine(Index)
                End If
            ElseIf Index > 0 Then
                _vmVirtualMachine = _vmVirtualMachines.Item(Index)
            End If

            ' Every collection and sub-object handle is re-read from the chosen machine, so the
            ' device accessors point at it; the mouse is the only handle gated on the machine's
            ' state.
            If IsNothing(_vmVirtualMachine) = False Then
                _vmAccountant = _vmVirtualMachine.Accountant
                _vmDisplay = _vmVirtualMachine.Display
                _vmKeyboard = _vmVirtualMachine.Keyboard
                ' The mouse handle is read only for a running machine. Otherwise it is Nothing.
                If _vmVirtualMachine.State = VMVMState.vmVMState_Running Then
                    _vmMouse = _vmVirtualMachine.Mouse
                Else
                    _vmMouse = Nothing
                End If
                _vmHardDiskConnections = _vmVirtualMachine.HardDiskConnections
                _vmFloppyDrives = _vmVirtualMachine.FloppyDrives
                _vmDVDDrives = _vmVirtualMachine.DVDROMDrives
                _vmParallelPorts = _vmVirtualMachine.ParallelPorts
                _vmSerialPorts = _vmVirtualMachine.SerialPorts
                _vmNetworkAdapters = _vmVirtualMachine.NetworkAdapters
                _vmGuestOS = _vmVirtualMachine.GuestOS
            End If
        End Sub

        Public Property VirtualMachine() As IVMVirtualMachine
            Get
                Return _vmVirtualMachine
            End Get
            Set(ByVal value As IVMVirtualMachine)
                _vmVirtualMachine = value
            End Set
        End Property

        ''' <summary>
        ''' Reads the disk from the connection last selected through HardDiskConnection(Index) or
        ''' its setter, so a connection has to be selected first. Each read overwrites any value
        ''' stored through the setter.
        ''' </summary>
        Public Property HardDisk() As IVMHardDisk
            Get
                _vmHardDisk = _vmHardDiskConnection.HardDisk
                Return _vmHardDisk
            End Get
            Set(ByVal value As IVMHardDisk)
                _vmHardDisk = value
            End Set
        End Property

#Region "Public Properties"

        ''' <summary>
        ''' DirectCast of the cached handle to the class-interface type. Nothing casts to Nothing,
        ''' and an object of another type throws InvalidCastException. Display, GuestOS, Keyboard
        ''' and Mouse follow the same pattern.
        ''' </summary>
        Public ReadOnly Property Accountant() As VMAccountant
            Get
                Return DirectCast(_vmAccountant, VMAccountant)
            End Get
        End Property

        Public Function AddDVDROMDrive(BusNumber As Integer, DeviceNumber As Integer) As VMDVDDrive
            Try
                Return _vmVirtualMachine.AddDVDROMDrive(BusNumber, DeviceNumber)
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Function AddHardDiskConnection(hardDiskPath As String, BusNumber As Integer, DeviceNumber As Integer) As VMHardDiskConnection
            Try
                Return _vmVirtualMachine.AddHardDiskConnection(hardDiskPath, BusNumber, DeviceNumber)
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Function AddNetworkAdapter() As VMNetworkAdapter
            Try
                Return _vmVirtualMachine.AddNetworkAdapter()
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public ReadOnly Property AttachedDriveTypes() As Object
            Get
                Return _vmVirtualMachine.AttachedDriveTypes
            End Get
        End Property

        Public Sub AttachUSBDevice(inUSBDevice As VMUSBDevice)
            Try
                _vmVirtualMachine.AttachUSBDevice(inUSBDevice)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Property BaseBoardSerialNumber() As String
            Get
                Return _vmVirtualMachine.BaseBoardSerialNumber
            End Get
            Set(ByVal value As String)
                _vmVirtualMachine.BaseBoardSerialNumber = value
            End Set
        End Property

        Public Property BIOSGUID() As String
            Get
                Return _vmVirtualMachine.BIOSGUID
            End Get
            Set(ByVal value As String)
                _vmVirtualMachine.BIOSGUID = value
            End Set
        End Property

        Public Property BIOSSerialNumber() As String
            Get
                Return _vmVirtualMachine.BIOSSerialNumber
            End Get
            Set(ByVal value As String)
                _vmVirtualMachine.BIOSSerialNumber = value
            End Set
        End Property

        Public Property ChassisAssetTag() As String
            Get
                Return _vmVirtualMachine.ChassisAssetTag
            End Get
            Set(ByVal value As String)
                _vmVirtualMachine.ChassisAssetTag = value
            End Set
        End Property

        Public Property ChassisSerialNumber() As String
            Get
                Return _vmVirtualMachine.ChassisSerialNumber
            End Get
            Set(ByVal value As String)
                _vmVirtualMachine.ChassisSerialNumber = value
            End Set
        End Property

        Public ReadOnly Property ConfigID() As String
            Get
                Return _vmVirtualMachine.ConfigID
            End Get

        End Property

        Public Sub DetachUSBDevice(inUSBDevice As VMUSBDevice)
            Try
                _vmVirtualMachine.DetachUSBDevice(inUSBDevice)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Sub DiscardSavedState()
            Try
                _vmVirtualMachine.DiscardSavedState()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Sub DiscardUndoDisks()
            Try
                _vmVirtualMachine.DiscardUndoDisks()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public ReadOnly Property Display() As VMDisplay
            Get
                Return DirectCast(_vmDisplay, VMDisplay)
            End Get
        End Property

        ''' <summary>
        ''' Returns the collection cached by the constructor; it is re-read only when a new
        ''' _VirtualMachineEx is built.
        ''' </summary>
        Public ReadOnly Property DVDROMDrives() As IVMDVDDriveCollection
            Get
                Return _vmDVDDrives
            End Get
        End Property

        ''' <summary>
        ''' Default property of the wrapper, so vm(1) is item 1 of the cached DVD collection. A
        ''' positive index fetches and stores the drive; zero or less returns the last drive fetched
        ''' or assigned, whichever machine it came from.
        ''' </summary>
        Default Public Property DVDDrive(Index As Object) As IVMDVDDrive
            Get
                If Index > 0 Then
                    _vmDVDDrive = _vmDVDDrives.Item(Index)
                End If
                Return _vmDVDDrive
            End Get
            Set(ByVal value As IVMDVDDrive)
                _vmDVDDrive = value
            End Set
        End Property

        Public ReadOnly Property File() As String
            Get
                Return _vmVirtualMachine.File
            End Get
        End Property

        Public ReadOnly Property FloppyDrives() As IVMFloppyDriveCollection
            Get
                Return _vmFloppyDrives
            End Get
        End Property

        ''' <summary>
        ''' Uses the same select-and-cache rule as DVDDrive, over the floppy collection.
        ''' </summary>
        Public Property FloppyDrive(Index As Object) As IVMFloppyDrive
            Get
                If Index > 0 Then
                    _vmFloppyDrive = _vmFloppyDrives.Item(Index)
                End If
                Return _vmFloppyDrive
            End Get
            Set(ByVal value As IVMFloppyDrive)
                _vmFloppyDrive = value
            End Set
        End Property

        ''' <summary>
        ''' Activation and configuration values are Object in both directions and pass through
        ''' unconverted; the COM machine object interprets the key strings.
        ''' </summary>
        Public Function GetActivationValue(activationKey As String) As Object
            Try
                Return _vmVirtualMachine.GetActivationValue(activationKey)
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Function GetConfigurationValue(configurationKey As String) As Object
            Try
                Return _vmVirtualMachine.GetConfigurationValue(configurationKey)
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public ReadOnly Property GuestOS() As VMGuestOS
            Get
                Return DirectCast(_vmGuestOS, VMGuestOS)
            End Get
        End Property

        Public ReadOnly Property HardDiskConnections() As IVMHardDiskConnectionCollection
            Get
                Return _vmHardDiskConnections
            End Get
        End Property

        ''' <summary>
        ''' Selecting a connection here also sets the source that HardDisk reads from.
        ''' </summary>
        Public Property HardDiskConnection(Index As Object) As IVMHardDiskConnection
            Get
                If Index > 0 Then
                    _vmHardDiskConnection = _vmHardDiskConnections.Item(Index)
                End If
                Return _vmHardDiskConnection
            End Get
            Set(ByVal value As IVMHardDiskConnection)
                _vmHardDiskConnection = value
            End Set
        End Property

        Public ReadOnly Property Has3DNow() As Boolean
            Get
                Return _vmVirtualMachine.Has3DNow
            End Get

        End Property

        Public ReadOnly Property HasMMX() As Boolean
            Get
                Return _vmVirtualMachine.HasMMX
            End Get
        End Property

        Public ReadOnly Property HasSSE() As Boolean
            Get
                Return _vmVirtualMachine.HasSSE
            End Get
        End Property

        Public ReadOnly Property HasSSE2() As Boolean
            Get
                Return _vmVirtualMachine.HasSSE2
            End Get
        End Property

        Public ReadOnly Property Keyboard() As VMKeyboard
            Get
                Return DirectCast(_vmKeyboard, VMKeyboard)
            End Get
        End Property

        Public Property Memory() As Integer
            Get
                Return _vmVirtualMachine.Memory
            End Get
            Set(ByVal value As Integer)
                _vmVirtualMachine.Memory = value
            End Set
        End Property

        Public Function MergeUndoDisks() As VMTask
            Try
                Return _vmVirtualMachine.MergeUndoDisks()
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public ReadOnly Property Mouse() As VMMouseDevice
            Get
                ' Holds Nothing unless the wrapped machine was running; see the constructor.
                Return DirectCast(_vmMouse, VMMouseDevice)
            End Get
        End Property

        Public Property Name() As String
            Get
                Return _vmVirtualMachine.Name
            End Get

            Set(ByVal value As String)
                _vmVirtualMachine.Name = value
            End Set
        End Property

        Public ReadOnly Property NetworkAdapters() As IVMNetworkAdapterCollection
            Get
                Return _vmNetworkAdapters
            End Get
        End Property

        ''' <summary>
        ''' Uses the same select-and-cache rule as DVDDrive, over the network adapter collection.
        ''' </summary>
        Public Property NetworkAdapter(Index As Object) As IVMNetworkAdapter
            Get
                If Index > 0 Then
                    _vmNetworkAdapter = _vmNetworkAdapters.Item(Index)
                End If
                Return _vmNetworkAdapter
            End Get
            Set(ByVal value As IVMNetworkAdapter)
                _vmNetworkAdapter = value
            End Set
        End Property

        Public Property Notes() As String
            Get
                Return _vmVirtualMachine.Notes
            End Get
            Set(ByVal value As String)
                _vmVirtualMachine.Notes = value
            End Set
        End Property

        Public ReadOnly Property ParallelPorts() As IVMParallelPortCollection
            Get
                Return _vmParallelPorts
            End Get
        End Property


        ''' <summary>
        ''' Uses the same select-and-cache rule, over the parallel port collection.
        ''' </summary>
        Public Property ParallelPort(Index As Object) As IVMParallelPort
            Get
                If Index > 0 Then
                    _vmParallelPort = _vmParallelPorts.Item(Index)
                End If
                Return _vmParallelPort
            End Get
            Set(ByVal value As IVMParallelPort)
                _vmParallelPort = value
            End Set
        End Property

        Public Sub Pause()
            Try
                _vmVirtualMachine.Pause()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public ReadOnly Property ProcessorSpeed() As Integer
            Get
                Return _vmVirtualMachine.ProcessorSpeed
            End Get
        End Property

        Public ReadOnly Property RdpPipeName() As String
            Get
                Return _vmVirtualMachine.RdpPipeName
            End Get
        End Property

        Public Sub RemoveActivationValue(activationKey As String)
            Try
                _vmVirtualMachine.RemoveActivationValue(activationKey)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Sub RemoveConfigurationValue(configurationKey As String)
            Try
                _vmVirtualMachine.RemoveConfigurationValue(configurationKey)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Sub RemoveDVDROMDrive(dvdDrive As VMDVDDrive)
            Try
                _vmVirtualMachine.RemoveDVDROMDrive(dvdDrive)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Sub RemoveHardDiskConnection(hardDiskConnection As VMHardDiskConnection)
            Try
                _vmVirtualMachine.RemoveHardDiskConnection(hardDiskConnection)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Sub RemoveNetworkAdapter(networkAdapter As VMNetworkAdapter)
            Try
                _vmVirtualMachine.RemoveNetworkAdapter(networkAdapter)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Function Reset() As VMTask
            Try
                Return _vmVirtualMachine.Reset()
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Sub [Resume]()
            Try
                _vmVirtualMachine.Resume()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Function Save() As VMTask
            Try
                Return _vmVirtualMachine.Save()
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public ReadOnly Property SavedStateFilePath() As String
            Get
                Return _vmVirtualMachine.SavedStateFilePath
            End Get
        End Property

        Public ReadOnly Property SerialPorts() As IVMSerialPortCollection
            Get
                Return _vmSerialPorts
            End Get
        End Property

        ''' <summary>
        ''' Uses the same select-and-cache rule, over the serial port collection.
        ''' </summary>
        Public Property SerialPort(Index As Object) As IVMSerialPort
            Get
                If Index > 0 Then
                    _vmSerialPort = _vmSerialPorts.Item(Index)
                End If
                Return _vmSerialPort
            End Get
            Set(ByVal value As IVMSerialPort)
                _vmSerialPort = value
            End Set
        End Property

        Public Sub SetActivationValue(activationKey As String, activationValue As Object)
            Try
                _vmVirtualMachine.SetActivationValue(activationKey, activationValue)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Sub SetConfigurationValue(configurationKey As String, configurationValue As Object)
            Try
                _vmVirtualMachine.SetConfigurationValue(configurationKey, configurationValue)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Property ShutdownActionOnQuit() As VMShutdownAction
            Get
                Return _vmVirtualMachine.ShutdownActionOnQuit
            End Get

            Set(ByVal value As VMShutdownAction)
                _vmVirtualMachine.ShutdownActionOnQuit = value
            End Set
        End Property

        ''' <summary>
        ''' The endpoint types and names pass to the COM call unchanged, host pair first and guest
        ''' pair second.
        ''' </summary>
        Public Sub StartCommunicationChannel(inHostEndpointType As VMEndpointType, inHostEndPointName As String, inGuestEndpointType As VMEndpointType, inGuestEndpointName As String)
            Try
                _vmVirtualMachine.StartCommunicationChannel(inHostEndpointType, inHostEndPointName, inGuestEndpointType, inGuestEndpointName)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Clears the outer cache key because the constructor reads Mouse only for a running
        ''' machine. The next clsWVPC.VirtualMachine call, even with the same key, then builds a new
        ''' wrapper that picks up the mouse once the machine has reached the running state.
        ''' </summary>
        Public Function Startup() As VMTask
            Try
                _vmVMIdx = "-1"
                Return _vmVirtualMachine.Startup()
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Applies the same cache reset as Startup; startupOption passes to the COM call unchanged.
        ''' </summary>
        Public Function Startup2(startupOption As VMStartupOption) As VMTask
            Try
                _vmVMIdx = "-1"
                Return _vmVirtualMachine.Startup2(startupOption)
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public ReadOnly Property State() As VMVMState
            Get
                Return _vmVirtualMachine.State
            End Get
        End Property

        ''' <summary>
        ''' Leaves the outer cache key untouched, so the next clsWVPC.VirtualMachine call with the
        ''' same key returns this wrapper with the handles it read before the machine stopped.
        ''' </summary>
        Public Function TurnOff() As VMTask
            Try
                Return _vmVirtualMachine.TurnOff()
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Property Undoable() As Boolean
            Get
                ' Assigning to the property name sets its return value, with the same effect as
                ' Return.
                Undoable = _vmVirtualMachine.Undoable
            End Get

            Set(ByVal value As Boolean)
                _vmVirtualMachine.Undoable = value
            End Set
        End Property

        Public Property UndoAction() As VMUndoAction
            Get
                Return _vmVirtualMachine.UndoAction
            End Get

            Set(ByVal value As VMUndoAction)
                _vmVirtualMachine.UndoAction = value
            End Set
        End Property

#End Region ' "Public Properties"

#Region "Public Events"

        ''' <summary>
        ''' Shadows hides the inherited machine events of the same names, so handlers attached
        ''' through a _VirtualMachineEx reference bind to these declarations rather than to the base
        ''' class's events.
        ''' </summary>
        Public Shadows Event OnAdditionsAvailable As IVMVirtualMachineEvents_OnAdditionsAvailableEventHandler
        Public Shadows Event OnAdditionsUninstalled As IVMVirtualMachineEvents_OnAdditionsUninstalledEventHandler
        Public Shadows Event OnConfigurationChanged As IVMVirtualMachineEvents_OnConfigurationChangedEventHandler
        Public Shadows Event OnDiskOutOfSpace As IVMVirtualMachineEvents_OnDiskOutOfSpaceEventHandler
        Public Shadows Event OnEnhancedVideoModeChanged As IVMVirtualMachineEvents_OnEnhancedVideoModeChangedEventHandler
        Public Shadows Event OnGuestLogoff As IVMVirtualMachineEvents_OnGuestLogoffEventHandler
        Public Shadows Event OnGuestShutdown As IVMVirtualMachineEvents_OnGuestShutdownEventHandler
        Public Shadows Event OnHeartbeatStopped As IVMVirtualMachineEvents_OnHeartbeatStoppedEventHandler
        Public Shadows Event OnRequestShutdown As IVMVirtualMachineEvents_OnRequestShutdownEventHandler
        Public Shadows Event OnReset As IVMVirtualMachineEvents_OnResetEventHandler
        Public Shadows Event OnStateChange As IVMVirtualMachineEvents_OnStateChangeEventHandler
        Public Shadows Event OnTripleFault As IVMVirtualMachineEvents_OnTripleFaultEventHandler

#End Region ' Public Events

    End Class

End Class
