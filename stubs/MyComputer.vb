' Stand-in for the host, Windows XP, which is not here: under Mono, My.Computer.Info.OSFullName
' names only the platform. While %windir% names an existing folder (a copy of stubs/WINDOWS), this
' reports Windows XP; otherwise it reports what the platform says. Compiled in only off Windows.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Info() As StandInComputerInfo
            Get
                Return New StandInComputerInfo
            End Get
        End Property
    End Class

    Friend Class StandInComputerInfo
        Inherits Global.Microsoft.VisualBasic.Devices.ComputerInfo

        Public Shadows ReadOnly Property OSFullName() As String
            Get
                Dim windir As String = Environment.GetEnvironmentVariable("windir")
                If windir <> "" AndAlso IO.Directory.Exists(windir) Then Return "Microsoft Windows XP Professional"
                Return MyBase.OSFullName
            End Get
        End Property
    End Class
End Namespace
