Imports System.Web
Imports System.Security.Cryptography
Imports WsServer
Imports System.Runtime.Serialization.Json
Imports Newtonsoft
''' <summary>
''' Declares the public class without adding any members, fields or behavior here.
''' </summary>
Public Class FrmDocumentsList




End Class
