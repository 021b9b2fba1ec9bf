' Shows a Crystal report preview. Callers set CrystalReportViewer1.ReportSource and show the form;
' on Load it blanks the viewer's first tab caption and hides the group tree.
Imports CrystalDecisions.CrystalReports.Engine
Public Class ReportForm

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub ReportForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed


    End Sub

    Private Function HideMainReportTab(ByRef crv As CrystalDecisions.Windows.Forms.CrystalReportViewer) As Boolean
        Dim iIndex As Integer
        Dim iIndex2 As Integer

        ' Finds the first PageView among the viewer's controls, then the first child with tab
        ' pages, and clears tab 0's text.
        While iIndex < crv.Controls.Count
            If TypeOf (crv.Controls(iIndex)) Is CrystalDecisions.Windows.Forms.PageView Then
                While iIndex2 < crv.Controls(iIndex).Controls.Count
                    Dim tabs As TabControl

                    tabs = crv.Controls(iIndex).Controls(iIndex2)

                    If (tabs.TabPages.Count > 0) Then
                        tabs.TabPages(0).Text = ""
                        Exit While
                    End If

                    iIndex2 = iIndex2 + 1
                End While
                Exit While
            End If
            iIndex = iIndex + 1
        End While

    End Function

    Private Sub ReportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HideMainReportTab(CrystalReportViewer1)
        CrystalReportViewer1.DisplayGroupTree = False
    End Sub
End Class
