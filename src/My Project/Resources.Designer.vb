Namespace My.Resources

    '厳密に型指定されたリソース クラス（Resources.resx）。
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ORCA_PatientGet_Cloud.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' patientlst2v2 の要求本文。GARROLIO_PatientCode を患者番号に置き換えて使う。
        ''' </summary>
        Friend ReadOnly Property Patient_Get_Base() As String
            Get
                Return ResourceManager.GetString("Patient_Get_Base")
            End Get
        End Property
    End Module

End Namespace
