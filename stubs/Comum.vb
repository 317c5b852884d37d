' Stand-in for DevExpress.Utils.DefaultBoolean and DevExpress.XtraGrid.ColumnSortMode (not the
' real product), plus the small HTML helpers the other stand-in controls share. It has only the
' members the pages call.
Imports System.Drawing
Imports System.Globalization
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [Default]
        [True]
        [False]
    End Enum
End Namespace

Namespace DevExpress.XtraGrid
    ''' <summary>
    ''' Only Default is defined here, while DevExpress's ColumnSortMode also offers Value,
    ''' DisplayText and Custom, so no other sort mode can be named against this stub.
    ''' </summary>
    Public Enum ColumnSortMode
        [Default]
    End Enum
End Namespace

Namespace DevExpress.Web.ASPxClasses
    Friend Module HtmlStandIn

        Function Enc(texto As String) As String
            Return HttpUtility.HtmlEncode(texto)
        End Function

        ' Literal de string JavaScript entre aspas simples.
        Function Js(texto As String) As String
            Return "'" & HttpUtility.JavaScriptStringEncode(texto) & "'"
        End Function

        Function UnitCss(nome As String, valor As Unit) As String
            If valor.IsEmpty Then Return ""
            Return nome & ":" & valor.ToString(CultureInfo.InvariantCulture) & ";"
        End Function

        ' Cores, fonte, largura e alinhamento de um Style em texto CSS.
        Function Css(s As Style, Optional alinhamento As HorizontalAlign = HorizontalAlign.NotSet) As String
            Dim sb As New StringBuilder()
            If Not s.BackColor.IsEmpty Then sb.Append("background-color:").Append(ColorTranslator.ToHtml(s.BackColor)).Append(";")
            If Not s.ForeColor.IsEmpty Then sb.Append("color:").Append(ColorTranslator.ToHtml(s.ForeColor)).Append(";")
            If s.Font.Bold Then sb.Append("font-weight:bold;")
            If s.Font.Italic Then sb.Append("font-style:italic;")
            If s.Font.Names.Length > 0 Then
                Dim nomes As New List(Of String)
                For Each n As String In s.Font.Names
                    nomes.Add(If(n.Contains(" "), "'" & n & "'", n))
                Next
                sb.Append("font-family:").Append(String.Join(",", nomes)).Append(";")
            End If
            If Not s.Font.Size.IsEmpty Then sb.Append("font-size:").Append(s.Font.Size.ToString(CultureInfo.InvariantCulture)).Append(";")
            sb.Append(UnitCss("width", s.Width)).Append(UnitCss("height", s.Height))
            If alinhamento <> HorizontalAlign.NotSet Then sb.Append("text-align:").Append(alinhamento.ToString().ToLowerInvariant()).Append(";")
            Return sb.ToString()
        End Function

        ' Script de inicialização que também volta nas atualizações parciais do UpdatePanel.
        Sub RegistraScript(c As Control, script As String)
            If c.Page Is Nothing Then Return
            If ScriptManager.GetCurrent(c.Page) IsNot Nothing Then
                ScriptManager.RegisterStartupScript(c, c.GetType(), c.UniqueID, script, True)
            Else
                c.Page.ClientScript.RegisterStartupScript(c.GetType(), c.UniqueID, script, True)
            End If
        End Sub

    End Module
End Namespace
