Partial Public Class frmHaupt
    Inherits System.Windows.Forms.Form

#Region "Tabs"

#End Region

#Region "Tab Home"

#End Region

#Region "Tab Info"

    ' group overview

#End Region

#Region "Tab Inc"

#End Region

#Region "Tab ExpVar"

#End Region

#Region "Amounts"

#End Region

#Region "Tab Tools"

#End Region

#Region "Tab Evaluation"

#End Region

#Region "Setup"


#End Region

#Region "Tab Income"

#End Region

End Class
