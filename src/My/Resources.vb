Namespace My.Resources

    ''' <summary>
    ''' The project's resources, embedded in the assembly under their file names.
    ''' </summary>
    Friend Module Resources

        Friend ReadOnly Property Icon_Application_Car() As System.Drawing.Icon
            Get
                Return New System.Drawing.Icon(GetType(Resources).Assembly.GetManifestResourceStream("Icon_Application_Car.ico"))
            End Get
        End Property

    End Module

End Namespace
