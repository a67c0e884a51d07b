' Stand-in for the DPUruNet fingerprint SDK (a reader device with a Windows driver that can't be had here).
' A plain stand-in that finds no reader: ReaderCollection.GetReaders() is empty, so the program's own
' "no reader" path runs. Nothing matches: Comparison.Compare never gives score 0. Only the members the callers use.
Namespace Global.DPUruNet

    Public Class Constants
        Public Enum ResultCode
            DP_SUCCESS
            DP_OPACK_ERR
        End Enum
        Public Enum ReaderStatuses
            DP_STATUS_READY
            DP_STATUS_BUSY
            DP_STATUS_NEED_CALIBRATION
        End Enum
        Public Enum CaptureQuality
            DP_QUALITY_CANCELED
        End Enum
        Public Enum CaptureProcessing
            DP_IMG_PROC_DEFAULT
        End Enum
        Public Enum CapturePriority
            DP_PRIORITY_COOPERATIVE
        End Enum
        Public Class Formats
            Public Enum Fid
                ANSI
            End Enum
            Public Enum Fmd
                ANSI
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
        ''' <summary>
        ''' Any string, XML or not, is only stored and handed back unchanged by SerializeXml; the
        ''' SDK parses it into feature data.
        ''' </summary>
        Public Shared Function DeserializeXml(ByVal Xml As String) As Fmd
            Return New Fmd With {.Xml = Xml}
        End Function
        Public Shared Function SerializeXml(ByVal Daten As Fmd) As String
            Return If(Daten Is Nothing, "", Daten.Xml)
        End Function
    End Class

    Public Class DataResult(Of T)
        Public Property Data As T
    End Class

    Public Class CaptureResult
        Public Property Data As Fid
        Public Property Quality As Constants.CaptureQuality
        Public Property ResultCode As Constants.ResultCode = Constants.ResultCode.DP_OPACK_ERR
    End Class

    Public Class CompareResult
        Public Property Score As Integer = Integer.MaxValue
    End Class

    Public Class Comparison
        Public Shared Function Compare(ByVal Fmd1 As Fmd, ByVal Index1 As Integer, ByVal Fmd2 As Fmd, ByVal Index2 As Integer) As CompareResult
            Return New CompareResult
        End Function
    End Class

    Public Class FeatureExtraction
        ''' <summary>
        ''' Both arguments are ignored and Data stays Nothing; the SDK extracts the features from
        ''' the image.
        ''' </summary>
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
            Return Constants.ResultCode.DP_OPACK_ERR
        End Function
        Public Function GetStatus() As Constants.ResultCode
            Return Constants.ResultCode.DP_OPACK_ERR
        End Function
        Public Function Calibrate() As Constants.ResultCode
            Return Constants.ResultCode.DP_OPACK_ERR
        End Function
        Public Function CaptureAsync(ByVal Format As Constants.Formats.Fid, ByVal Verarbeitung As Constants.CaptureProcessing, ByVal Aufloesung As Integer) As Constants.ResultCode
            Return Constants.ResultCode.DP_OPACK_ERR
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
