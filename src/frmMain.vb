' Windows Forms main form whose constructor builds its controls through InitializeComponent, and
' whose Dispose frees the component container before handing cleanup to the base form; the fields
' hold mode, tab page, timer, date and flag state.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "변수선언"

  Private components As System.ComponentModel.IContainer
  Private cM As New CMode
  Private strMeaMode As String = ""
  Private bConnect As Boolean = False
  Private removedIdTab As New TabPage
  Private tb1 As New TabPage
  Private bOut As Boolean = False
  Private autoSaveTime1, autoSaveTime2, autoSaveTime3, autoSaveTimeRun As Date
  ''' <summary>
  ''' The upper bound is 254, so the array holds 255 flags, indexed 0 through 254.
  ''' </summary>
  Public bWireless(254) As Boolean
  Private WithEvents clsW As New clsWireless
  Public xmlSetting As New clsXmlTemplate.xmlSetting
  Private WithEvents tMonitoring As New TimerEx2
  Private iNowRecordNum As Integer

#End Region

  Public Sub New()
    InitializeComponent()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      ' Sits in Finally so the base form is disposed even if disposing the container throws.
      MyBase.Dispose(disposing)
    End Try
  End Sub

End Class
