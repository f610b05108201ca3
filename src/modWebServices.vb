Imports GARRONO.com.galriro.www

''' <summary>
''' The licence checks against the licence web service. The program stays in trial mode
''' (Licensed = False) until the service confirms this computer.
''' </summary>
Module modWebServices

    Friend Licensed As Boolean = False

    ''' <summary>Tells the user when the service knows of a newer version; any failure is ignored.</summary>
    Friend Sub VersionCheck()
        Try
            Dim sCurrent As String = New WebServices().VersionCheck()
            If New Version(sCurrent) > My.Application.Info.Version Then
                MsgBox("Version " & sCurrent & " is available.", MsgBoxStyle.Information, "New Version")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Sets Licensed from the service's answer for this computer; any failure leaves trial mode.</summary>
    Friend Sub KeyCheckV3()
        Try
            Dim rm As ReturnMessageV3 = New WebServices().KeyCheckV3(My.Computer.Name)
            Licensed = rm IsNot Nothing AndAlso rm.Success
        Catch ex As Exception
            Licensed = False
        End Try
    End Sub

End Module
