''' <summary>
''' Stand-in for Windows' LogicalDisk performance counters, which Mono lacks. It registers the
''' category in its own process, keeps each drive's "Disk Read Bytes/sec" and "Disk Write
''' Bytes/sec" counters at the bytes read and written so far by the block device mounted there
''' (from /proc/mounts and /proc/diskstats), and runs the program given as its argument in this
''' process, where the program reads those counters.
''' Usage: mono LogicalDisk.exe PROGRAM.exe [arguments]
''' </summary>
Module LogicalDisk

    Const CATEGORY As String = "LogicalDisk"
    Const COUNTER_READ As String = "Disk Read Bytes/sec"
    Const COUNTER_WRITE As String = "Disk Write Bytes/sec"

    Function Main(ByVal args() As String) As Integer
        If Not PerformanceCounterCategory.Exists(CATEGORY) Then
            Dim counters As New CounterCreationDataCollection From {
                New CounterCreationData(COUNTER_READ, "", PerformanceCounterType.RateOfCountsPerSecond64),
                New CounterCreationData(COUNTER_WRITE, "", PerformanceCounterType.RateOfCountsPerSecond64)}
            PerformanceCounterCategory.Create(CATEGORY, "", PerformanceCounterCategoryType.MultiInstance, counters)
        End If

        Dim feeder As New Threading.Thread(AddressOf Feed) With {.IsBackground = True}
        feeder.Start()

        Dim program As String = Path.GetFullPath(args(0))
        Dim setup As New AppDomainSetup With {.ApplicationBase = Path.GetDirectoryName(program), .ConfigurationFile = program & ".config"}
        Return AppDomain.CreateDomain(Path.GetFileName(program), Nothing, setup).ExecuteAssembly(program, args.Skip(1).ToArray)
    End Function

    ''' <summary>
    ''' Every 100 ms, sets each listed drive's instance (named as the program names it, such as
    ''' "C:" or "/") to its device's bytes read and written: sectors x 512.
    ''' </summary>
    Sub Feed()
        Dim counters As New Dictionary(Of String, PerformanceCounter())
        Do
            Try
                Dim sectors As New Dictionary(Of String, Long())
                For Each line In File.ReadAllLines("/proc/diskstats")
                    Dim f = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                    sectors(f(2)) = {Long.Parse(f(5)), Long.Parse(f(9))}
                Next
                ' Whole disks only, so that partitions are not counted twice in the sum.
                Dim disks = sectors.Where(Function(s) Directory.Exists("/sys/block/" & s.Key)).Select(Function(s) s.Value).ToList
                Dim total As Long() = {disks.Sum(Function(s) s(0)), disks.Sum(Function(s) s(1))}

                Dim devices As New Dictionary(Of String, String)
                For Each line In File.ReadAllLines("/proc/mounts")
                    Dim f = line.Split(" "c)
                    devices(f(1)) = Path.GetFileName(f(0))
                Next

                For Each drive In DriveInfo.GetDrives
                    If (drive.DriveType = DriveType.Fixed Or drive.DriveType = DriveType.Removable) AndAlso drive.IsReady Then
                        Dim instance As String = Left(drive.Name, 2).ToUpper
                        If Not counters.ContainsKey(instance) Then
                            counters(instance) = {New PerformanceCounter(CATEGORY, COUNTER_READ, instance, False), New PerformanceCounter(CATEGORY, COUNTER_WRITE, instance, False)}
                        End If
                        Dim device As String = Nothing
                        Dim bytes As Long() = total
                        If devices.TryGetValue(drive.Name.TrimEnd("\"c), device) AndAlso sectors.ContainsKey(device) Then bytes = sectors(device)
                        counters(instance)(0).RawValue = bytes(0) * 512
                        counters(instance)(1).RawValue = bytes(1) * 512
                    End If
                Next
            Catch ex As Exception
                Console.Error.WriteLine("LogicalDisk stand-in: " & ex.Message)
            End Try
            Threading.Thread.Sleep(100)
        Loop
    End Sub

End Module
