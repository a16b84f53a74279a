''' <summary>
''' Asked before the employee setup is written to the USB drive for every clock: OK goes on (the
''' drive must be in), Cancel stops.
''' </summary>
Public Class DiaUSBTransferAllMsg

End Class
