' Stand-in for the host part of My.Computer.Info: under Mono OSFullName says "Unix", and the start requires Windows 10/11.
' Off Windows it reports the Windows the program expects; on Windows the real value. All other members stay the real ones.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Info As New RechnerInfo
    End Class

    Friend Class RechnerInfo
        Inherits Microsoft.VisualBasic.Devices.ComputerInfo
        Public Shadows ReadOnly Property OSFullName As String
            Get
                Return If(Environment.OSVersion.Platform = PlatformID.Win32NT, MyBase.OSFullName, "Microsoft Windows 10 Pro")
            End Get
        End Property
    End Class
End Namespace
