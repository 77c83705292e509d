' STAND-IN: the registration (licence) service cannot be had, so this listens where the program's
' config points its client (http://127.0.0.1:8731/SeltevanRegistration/ unless an address is
' given as the first argument) and refuses every call with a SOAP fault. No key is ever accepted.
Imports System.IO
Imports System.Net
Imports System.Text

Module RegistrationService
    Sub Main(args As String())
        Dim prefix As String = If(args.Length > 0, args(0), "http://127.0.0.1:8731/SeltevanRegistration/")
        If Not prefix.EndsWith("/") Then prefix &= "/"
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Console.WriteLine("Registration stand-in refusing every call at " & prefix)
        While True
            Dim ctx As HttpListenerContext = listener.GetContext()
            Using reader As New StreamReader(ctx.Request.InputStream)
                reader.ReadToEnd()
            End Using
            Console.WriteLine("Refused: " & ctx.Request.Headers("SOAPAction"))
            Dim fault As Byte() = Encoding.UTF8.GetBytes(
                "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body><s:Fault>" &
                "<faultcode>s:Client</faultcode><faultstring xml:lang=""en-US"">Registration refused: this service accepts no registration.</faultstring>" &
                "</s:Fault></s:Body></s:Envelope>")
            ctx.Response.StatusCode = 500
            ctx.Response.ContentType = "text/xml; charset=utf-8"
            ctx.Response.ContentLength64 = fault.Length
            ctx.Response.OutputStream.Write(fault, 0, fault.Length)
            ctx.Response.Close()
        End While
    End Sub
End Module
