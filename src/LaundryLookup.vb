Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Web.SessionState

''' <summary>
''' The lookup behind the screen's autocomplete (~/Laundry/LaundryLookup.ashx): JSON [{label, value, code}] of
''' departments (type=DEPT), the employees of a department (type=EMP, dept=code) or uniform items (type=ITEM)
''' whose names contain the typed text (term).
''' </summary>
Public Class LaundryLookup
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim objGenFun As New GenFunction
        objGenFun.CheckSession()
        Dim objlnr As New Cylaza.Sysatro.CAS.Domain.LaundryBLL
        Dim term As String = context.Request("term")
        Dim dtResult As DataTable
        Select Case context.Request("type")
            Case "DEPT"
                dtResult = objlnr.GetDepartmentsVIAname(term)
            Case "EMP"
                dtResult = objlnr.GetEmployeesVIAdeptCode(context.Request("dept"), term)
            Case "ITEM"
                dtResult = objlnr.GetUniformItemsVIAname(term)
            Case Else
                context.Response.StatusCode = 400
                Return
        End Select
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(dtResult.Rows.Cast(Of DataRow).Select(Function(dr) New Dictionary(Of String, String) From {{"label", dr("Name")}, {"value", dr("Name")}, {"code", dr("Code")}})))
    End Sub

End Class
