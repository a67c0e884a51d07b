' Stand-in for the DPUruNet fingerprint SDK (a reader device with a Windows driver that can't be had here).
' A plain stand-in that finds no reader: ReaderCollection.GetReaders() is empty, so the program's own
' "no reader" path runs. Nothing matches: Comparison.Compare never gives score 0. Only the members the callers use.
Namespace Global.DPUruNet

    Public Class Constants
        Public Enum ResultCode
            DP_SUCCESS = 0
            DP_DEVICE_FAILURE = 96075807
            DP_OPACK_ERR = 96075822
        End Enum
        Public Enum ReaderStatuses
            DP_STATUS_READY = 0
            DP_STATUS_BUSY = 1
            DP_STATUS_NEED_CALIBRATION = 2
        End Enum
        Public Enum CaptureQuality
            DP_QUALITY_GOOD = 0
            DP_QUALITY_CANCELED = 2
        End Enum
        Public Enum CaptureProcessing
            DP_IMG_PROC_DEFAULT = 0
        End Enum
        Public Enum CapturePriority
            DP_PRIORITY_COOPERATIVE = 2
        End Enum
        Public Class Formats
            Public Enum Fid
                ANSI = &H1B0401
            End Enum
            Public Enum Fmd
                ANSI = &H1B0001
            End Enum
        End Class
    End Class

    Public Class Fid
        Public Class Fiv
            Public Property Height As Integer
            Public Property Width As Integer
            Public Property RawImage As Byte()
        End Class
        Public Property Views As New List(Of Fiv)
    End Class

    Public Class Fmd
        Private Xml As String
        Public Shared Function DeserializeXml(ByVal Xml As String) As Fmd
            Return New Fmd With {.Xml = Xml}
        End Function
        Public Shared Function SerializeXml(ByVal Daten As Fmd) As String
            Return If(Daten Is Nothing, "", Daten.Xml)
        End Function
    End Class

    Public Class DataResult(Of T)
        Public Property Data As T
        Public Property ResultCode As Constants.ResultCode = Constants.ResultCode.DP_DEVICE_FAILURE
    End Class

    Public Class CaptureResult
        Public Property Data As Fid
        Public Property Quality As Constants.CaptureQuality
        Public Property ResultCode As Constants.ResultCode = Constants.ResultCode.DP_DEVICE_FAILURE
    End Class

    Public Class CompareResult
        Public Property Score As Integer = Integer.MaxValue
        Public Property ResultCode As Constants.ResultCode = Constants.ResultCode.DP_DEVICE_FAILURE
    End Class

    Public Class Comparison
        Public Shared Function Compare(ByVal Fmd1 As Fmd, ByVal Index1 As Integer, ByVal Fmd2 As Fmd, ByVal Index2 As Integer) As CompareResult
            Return New CompareResult
        End Function
    End Class

    Public Class FeatureExtraction
        Public Shared Function CreateFmdFromFid(ByVal Daten As Fid, ByVal Format As Constants.Formats.Fmd) As DataResult(Of Fmd)
            Return New DataResult(Of Fmd)
        End Function
    End Class

    ' No Reader is ever made: GetReaders finds none.
    Public Class Reader
        Implements IDisposable
        Public Delegate Sub CaptureCallback(ByVal Ergebnis As CaptureResult)
        Public Event On_Captured As CaptureCallback
        Public Class ReaderStatus
            Public Property Status As Constants.ReaderStatuses
        End Class
        Public Class ReaderCapabilities
            Public Property Resolutions As Integer() = {500}
        End Class
        Public Class ReaderDescription
            Public Property SerialNumber As String = ""
        End Class
        Public ReadOnly Property Status As New ReaderStatus
        Public ReadOnly Property Capabilities As New ReaderCapabilities
        Public ReadOnly Property Description As New ReaderDescription
        Private Sub New()
        End Sub
        Public Function Open(ByVal Prioritaet As Constants.CapturePriority) As Constants.ResultCode
            Return Constants.ResultCode.DP_DEVICE_FAILURE
        End Function
        Public Function GetStatus() As Constants.ResultCode
            Return Constants.ResultCode.DP_DEVICE_FAILURE
        End Function
        Public Function Calibrate() As Constants.ResultCode
            Return Constants.ResultCode.DP_DEVICE_FAILURE
        End Function
        Public Function CaptureAsync(ByVal Format As Constants.Formats.Fid, ByVal Verarbeitung As Constants.CaptureProcessing, ByVal Aufloesung As Integer) As Constants.ResultCode
            Return Constants.ResultCode.DP_DEVICE_FAILURE
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ReaderCollection
        Inherits List(Of Reader)
        Public Shared Function GetReaders() As ReaderCollection
            Return New ReaderCollection
        End Function
    End Class

End Namespace
