' Client proxy for the iGiacenzaServer contract. The constructors choose how the endpoint is
' found: from application configuration by name, from configuration plus an overriding address, or
' from an explicit binding and address. Both operations hand their argument straight to the
' channel that ClientBase creates on first use and return the service's ItemGiacenza array
' unchanged.
Namespace TorleVel
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class iGiacenzaServerClient
        Inherits System.ServiceModel.ClientBase(Of DorvoRio.TorleVel.iGiacenzaServer)
        Implements DorvoRio.TorleVel.iGiacenzaServer
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Each call blocks until the service replies. Communication failures and service faults
        ''' arrive as exceptions raised by the channel.
        ''' </summary>
        Public Function GetGiacenzaByID(ByVal strIDArticolo As String) As DorvoRio.TorleVel.ItemGiacenza() Implements DorvoRio.TorleVel.iGiacenzaServer.GetGiacenzaByID
            Return MyBase.Channel.GetGiacenzaByID(strIDArticolo)
        End Function
        
        Public Function GetGiacenzaByCod(ByVal strCodice As String) As DorvoRio.TorleVel.ItemGiacenza() Implements DorvoRio.TorleVel.iGiacenzaServer.GetGiacenzaByCod
            Return MyBase.Channel.GetGiacenzaByCod(strCodice)
        End Function
    End Class
End Namespace
