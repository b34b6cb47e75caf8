Namespace pl.allegro.webapi
	
	Partial Public Class serviceService
		Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
		
    End Class
	
End Namespace
