Imports System.Management
Imports System.Security.Cryptography



Imports System.Deployment.Application

Imports Microsoft.VisualBasic.ApplicationServices

Imports GalmeVel.Functions

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

End Class
