Module Broker_IB_LogIn
    Public Sub ProcessLogIn_IB()
        ' The guard makes the id request and the scanner start happen only once per login.
        If User.IBLoggedIn = False Then
            User.IBLoggedIn = True
            Broker_IB.API.reqIds(1)
            If User.ShareData_IB = True Then

                SendRTMsgToServer_DC("IBLoggedIn")
                StartScanners_IB()

            End If
        End If
    End Sub
End Module
