Option Strict On
Option Explicit On


Namespace TorleVel
    
    ''' <summary>
    ''' Contract of the stock service (wcfGiacenze): the stock of one article, or of every article
    ''' with one code, in each shop, as ItemGiacenza rows. ConfigurationName is the contract name
    ''' that an endpoint in the configuration file refers to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="TorleVel.iGiacenzaServer")>  _
    Public Interface iGiacenzaServer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/iGiacenzaServer/GetGiacenzaByID", ReplyAction:="http://tempuri.org/iGiacenzaServer/GetGiacenzaByIDResponse")>  _
        Function GetGiacenzaByID(ByVal strIDArticolo As String) As DorvoRio.TorleVel.ItemGiacenza()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/iGiacenzaServer/GetGiacenzaByCod", ReplyAction:="http://tempuri.org/iGiacenzaServer/GetGiacenzaByCodResponse")>  _
        Function GetGiacenzaByCod(ByVal strCodice As String) As DorvoRio.TorleVel.ItemGiacenza()
    End Interface
End Namespace
