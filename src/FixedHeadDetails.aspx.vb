' Shows the fixed heads returned by IPHeadBLL in a repeater and saves the order values the user
' enters. The first load binds the table from getfixedhead. On save, each row whose order is not
' "0" becomes a FixedHeadDTO, and the list goes to getsavefixedhead. On success the repeater is
' rebound from fresh data, and client scripts report the outcome.
Imports System.Data
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Public Class IP_FixedHeadSelection
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ScriptManager1 As System.Web.UI.ScriptManager
    Protected WithEvents hidResult As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents rptfixedhead As System.Web.UI.WebControls.Repeater
    Protected WithEvents btnsave As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnclose As System.Web.UI.WebControls.Button
    Protected WithEvents UpdatePanel1 As System.Web.UI.UpdatePanel
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    Dim genfun As New GenFunction
    Dim dt As DataTable
    Dim IPHead As New IPHeadBLL

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If (Not IsPostBack) Then
            dt = IPHead.getfixedhead()

            ' On an empty table the repeater is never bound and renders no items.
            If dt.Rows.Count > 0 Then

                rptfixedhead.DataSource = dt
                rptfixedhead.DataBind()


            End If
        End If


    End Sub


    Protected Sub btnsave_ServerClick(sender As Object, e As EventArgs) Handles btnsave.ServerClick

        Dim lsheadcode As New List(Of FixedHeadDTO)
        Dim i As Integer
        Dim ipcorder As String
        Dim ipcode As String
        Dim re As Boolean = False
        ' When the hidden field holds zero, nothing is collected or saved, and only the pagination
        ' script runs.
        If hidResult.Value <> 0 Then

            Dim head As FixedHeadDTO

            For i = 0 To rptfixedhead.Items.Count - 1

                head = New FixedHeadDTO

                ipcorder = CType(rptfixedhead.Items(i).FindControl("txtpcnorder"), TextBox).Text

                ' Only the exact text "0" drops a row, so any other text, even an empty box, is
                ' saved with its hidden PC code.
                If ipcorder <> "0" Then
                    ipcode = CType(rptfixedhead.Items(i).FindControl("hdnpccode"), HtmlInputHidden).Value
                    head.PC_CODE = ipcode
                    head.PCN_ORDER = ipcorder
                    lsheadcode.Add(head)
                End If
            Next


            re = IPHead.getsavefixedhead(lsheadcode)

            If re = True Then
                genfun.RunScript(Me, "ShowError('Info','Data Saved Successfully ')", False)
                ' Rebinding from the store makes the repeater show the orders as saved.
                dt = IPHead.getfixedhead()

                If dt.Rows.Count > 0 Then

                    rptfixedhead.DataSource = dt
                    rptfixedhead.DataBind()


                End If

            Else
                genfun.RunScript(Me, "ShowError('Info','Failed to Save ')", False)
            End If
        End If

        ' Runs after every save click, whatever the outcome.
        genfun.RunScript(Me, "SetPagination()", False)


    End Sub
End Class
