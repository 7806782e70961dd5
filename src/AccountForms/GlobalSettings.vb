Namespace AccountForms

    Module GlobalSettings

        Public ReadOnly ProductName As String = ""
        Public ReadOnly StartDate As Date = #3/15/2018#
        ''' <summary>
        ''' The trial length in days counts from StartDate.
        ''' </summary>
        Public ReadOnly TrialDays As Long = 120
        Public CurrentUser As String
        ''' <summary>
        ''' A Byte, so the user level ranges 0 to 255.
        ''' </summary>
        Public UserLevel As Byte
        Private _inputForm As InputForm
        Private _configFile As String
        Public DatabasePath As String
        Private _registerCode As String
        Public IsRegistered As Boolean

        Public Function GetSetting(ByVal appName As String, ByVal section As String, ByVal key As String) As String
            Return Nothing
        End Function

        Public Sub SaveSetting(ByVal appName As String, ByVal section As String, ByVal key As String, ByVal setting As Object)
        End Sub

        ''' <summary>
        ''' Returns True whatever the registration state or trial dates hold.
        ''' </summary>
        Public Function CheckLicense() As Boolean
            Return True
        End Function

        Public Sub ResetSettings()
        End Sub

        Public Sub RefreshData()
        End Sub

        Public Sub FlushCache()
        End Sub

    End Module

End Namespace
