Namespace ___codefort
''' <summary>The default instances of the program's forms.</summary>
Friend NotInheritable Class AppHost

    Public Shared ReadOnly Property Forms As New DefaultForms

    ''' <summary>Each form is the default instance of the calling thread, as My.Forms gives it.</summary>
    Friend NotInheritable Class DefaultForms

        ''' <summary>The Manage License window.</summary>
        Public ReadOnly Property Close As SplashForm
            Get
                Return My.Forms.SplashForm
            End Get
        End Property

        Public ReadOnly Property Main2 As TordaLor.Main
            Get
                Return My.Forms.Main
            End Get
        End Property

        ''' <summary>The results of a scan.</summary>
        Public ReadOnly Property clearlist As clearlist
            Get
                Return My.Forms.clearlist
            End Get
        End Property

        ''' <summary>After a clean, the same results form is shown as the report.</summary>
        Public ReadOnly Property ReportWindow As clearlist
            Get
                Return My.Forms.clearlist
            End Get
        End Property

        ''' <summary>The upgrade window.</summary>
        Public ReadOnly Property MyProForm As MyProForm
            Get
                Return My.Forms.MyProForm
            End Get
        End Property

    End Class

End Class

''' <summary>The program's settings.</summary>
Friend NotInheritable Class AppHost2

    Public Shared ReadOnly Property Options As Global.My.MySettings
        Get
            Return My.Settings
        End Get
    End Property

End Class
End Namespace
