' Declares one panel field on the partial Start Windows Forms form class.
Imports BrariZa
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports System.IO.Compression
Imports System.Net.Mail
Imports Renci.SshNet

Partial Public Class Start
  Inherits System.Windows.Forms.Form

#Region "Initialize Component"
  ''' <summary>
  ''' WithEvents lets Handles clauses attach to this panel, and reassigning the field moves those
  ''' handlers.
  ''' </summary>
  Public WithEvents PanelSx As System.Windows.Forms.Panel
#End Region

End Class
