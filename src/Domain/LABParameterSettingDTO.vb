Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' The parameter settings of a lab outlet that the Sample Collection page reads.
    ''' </summary>
    Public Class LABParameterSettingDTO
        ''' <summary>How many days before today the default From date lies.</summary>
        Public Property InterfaceFrmDateBeforeCrnDate As Integer = 0
        ''' <summary>"N" hides the Service# search box.</summary>
        Public Property EnableSrvceNosearch As String = ""
    End Class

End Namespace
