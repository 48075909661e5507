' Stand-in for the generated client of the city of Nova Friburgo's NFS-e web service (NFSePMNF2021),
' which can't be reached here. It answers from its input: element 1 of the reply holds the request's
' data, as the service's reply holds the NFS-e asked for.
Imports System.ServiceModel
Imports System.Xml

Namespace NFSePMNF2021

    Public Class input
        Public Property nfseCabecMsg As String
        Public Property nfseDadosMsg As String
    End Class

    Public Class ConsultarNfsePorRps
        Public Property ConsultarNfsePorRpsRequest As input
    End Class

    Public Class CancelarNfse
        Public Property CancelarNfseRequest As input
    End Class

    Public Class ClientEndpoint
        Public Property Address As EndpointAddress
    End Class

    Public Class nfseClient
        Public ReadOnly Property Endpoint As New ClientEndpoint

        Public Function ConsultarNfsePorRps(pedido As ConsultarNfsePorRps) As XmlNode()
            Return Responder("ConsultarNfseRpsResposta", pedido.ConsultarNfsePorRpsRequest)
        End Function

        Public Function CancelarNfse(pedido As CancelarNfse) As XmlNode()
            Return Responder("CancelarNfseResposta", pedido.CancelarNfseRequest)
        End Function

        Private Shared Function Responder(nome As String, entrada As input) As XmlNode()
            Dim doc As New XmlDocument
            Dim resposta As XmlElement = doc.CreateElement(nome)
            resposta.AppendChild(doc.ImportNode(Carregar(entrada.nfseDadosMsg), True))
            Return New XmlNode() {doc.ImportNode(Carregar(entrada.nfseCabecMsg), True), resposta}
        End Function

        Private Shared Function Carregar(xml As String) As XmlElement
            Dim doc As New XmlDocument
            doc.LoadXml(xml)
            Return doc.DocumentElement
        End Function
    End Class

End Namespace
