' Stand-in for the OPOS cash drawer ActiveX control (AxOposCashDrawer_CCO) and the drawer behind it:
' its openings, beeps and closings are appended to the OPOS_OUTPUT file.
Namespace AxOposCashDrawer_CCO

    Public Class AxOPOSCashDrawer
        Inherits OposStandIn.OposDevice

        Private openMilliseconds As Integer
        Private drawerOpen As Boolean

        Public ReadOnly Property CapStatus As Boolean = True

        Protected Overrides Sub Opened()
            openMilliseconds = CInt(Setting("OPOS_DRAWER_OPEN_MS", "2000"))
        End Sub

        Public Function OpenDrawer() As Integer
            If Ready() <> 0 Then Return ResultCode
            drawerOpen = True
            Write("drawer opened" & vbLf)
            Return Done(0)
        End Function

        ''' <summary>
        ''' Blocks until someone shuts the drawer; while it stays open past beepTimeout, it beeps
        ''' for beepDuration ms every beepDuration + beepDelay ms.
        ''' </summary>
        Public Function WaitForDrawerClose(beepTimeout As Integer, beepFrequency As Integer, beepDuration As Integer, beepDelay As Integer) As Integer
            If Ready() <> 0 Then Return ResultCode
            If Not drawerOpen Then Return Done(0)
            Threading.Thread.Sleep(openMilliseconds)
            For beepAt As Integer = beepTimeout To openMilliseconds - 1 Step beepDuration + beepDelay
                Write("beep " & beepFrequency & " Hz " & beepDuration & " ms" & vbLf)
            Next
            drawerOpen = False
            Write("drawer closed" & vbLf)
            Return Done(0)
        End Function
    End Class
End Namespace
