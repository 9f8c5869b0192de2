' Stand-in for the device's OpenAPI client libraries (DRADEVIO.OpenApi.*): the plug-in only imports these
' namespaces; the simulated MFP is reached through DRADEVIO.bt.psa.v2.SdkLib.
Namespace DRADEVIO.OpenApi.OpenApiSDKv3
End Namespace
Namespace DRADEVIO.OpenApi.Library.v3
End Namespace
