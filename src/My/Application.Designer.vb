Namespace My

    'The application framework's settings: the game starts with the Table as its main form.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        ''' <summary>
        ''' Main sets this as the text rendering default; under Mono a bordered AutoSize Label
        ''' draws its text only with compatible rendering.
        ''' </summary>
        Protected Shared Shadows ReadOnly Property UseCompatibleTextRendering() As Boolean
            Get
                Return True
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.OHBII.Table
        End Sub
    End Class

End Namespace
