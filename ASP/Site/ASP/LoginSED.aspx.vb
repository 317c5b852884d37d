' Builds the login page's control tree in code. FrameworkInitialize registers the page's string
' resource and calls __BuildControlTree, which adds the doctype and html literals, the head from
' __BuildControlHead1 and the form from __BuildControlform1. Each __BuildControl function creates
' one control, assigns it to the inherited field of the same name where there is one, sets its
' properties and returns it. The caller then adds it to its parent through
' IParserAccessor.AddParsedSubObject, so the order of those calls is the order of the rendered
' HTML. Shared fields hold the string resource and the file dependencies; the first instance's
' constructor fills them and later requests reuse them.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Page class served for ~/LoginSED.aspx. It inherits the LoginSED code-behind, so the
    ''' Page_Load, btnCancelar_Click and ValidarAcesso defined there act on the controls built here.
    ''' </summary>
    Public Class loginsed_aspx
        Inherits Global.LoginSED

        ''' <summary>
        ''' Because these fields are Shared, this flag lets only the first construction read the
        ''' string resource and wrap the dependencies; later instances skip that block.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's stored markup. FrameworkInitialize registers it, and each
        ''' CreateResourceBasedLiteralControl call then reads a slice of it by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/LoginSED.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' Dim dependencies(1) declares two elements, indexes 0 and 1: the markup file and
                ' its code-behind. A change to either one invalidates the cached page.
                Dim dependencies(1) As String
                dependencies(0) = "~/LoginSED.aspx"
                dependencies(1) = "~/LoginSED.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off wiring of event methods by name. LoginSED relies on its
        ''' Handles clauses (Handles Me.Load, Handles btnCancelar.Click) instead.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Sydavia S/C Ltda Software - Secretaria"))
            Return title
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/CSSPadraoPaginaIE9.css"
            ' HtmlLink has no typed properties for rel and type, so they are set as raw attributes
            ' and rendered verbatim.
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoaderIE9.CSS"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/CSSPadraoPagina.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoader.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/CSSPadraoPagina.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "CSSEstilos/AjaxLoader.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            Head1 = head
            head.ID = "Head1"
            Dim title As HtmlTitle = __BuildControl__control2()
            Dim linkIE9Padrao, linkIE9Loader, linkOldPadrao, linkOldLoader, linkPadrao, linkLoader As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            ' Inserts markup from the string resource between the title and the first pair of
            ' stylesheets. The True flag marks that slice as ASCII only.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10724, 297, True))
            ' These two links come before the literal that starts with an endif marker, so they
            ' belong to the conditional block that this marker closes.
            linkIE9Padrao = __BuildControl__control3()
            parser.AddParsedSubObject(linkIE9Padrao)
            linkIE9Loader = __BuildControl__control4()
            parser.AddParsedSubObject(linkIE9Loader)
            ' Only IE before version 9 reads the next two links, through this condition; other
            ' browsers treat the block as a comment.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <![endif]-->" & vbCrLf & "    <!--[if lt IE 9]>" & vbCrLf & "    "))
            linkOldPadrao = __BuildControl__control5()
            parser.AddParsedSubObject(linkOldPadrao)
            linkOldLoader = __BuildControl__control6()
            parser.AddParsedSubObject(linkOldLoader)
            ' The trailing "<!-->" closes the comment at once, so browsers other than IE read the next
            ' two links, while IE versions that honour conditional comments skip to the endif.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <![endif]-->                                   " & vbCrLf & "    <!--[if !IE]><!-->                             " & vbCrLf & "    "))
            ' This pair repeats the hrefs of the pre-IE9 pair above, so only the IE9 pair loads
            ' different stylesheet files.
            linkPadrao = __BuildControl__control7()
            parser.AddParsedSubObject(linkPadrao)
            linkLoader = __BuildControl__control8()
            parser.AddParsedSubObject(linkLoader)
            ' Closing markup from the string resource, with the flag False (not ASCII only),
            ' finishes the head after the last link.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11021, 2078, False))
            Return head
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            ' EnablePageMethods makes the ScriptManager render a client proxy for the page's
            ' Shared WebMethods. That proxy is how browser script can call LoginSED.ValidarAcesso
            ' without a full postback.
            manager.EnablePageMethods = True
            ' Asynchronous postbacks time out after 300 seconds instead of the default 90.
            manager.AsyncPostBackTimeout = 300
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblTituloLogin() As Label
            Dim lbl As New Label()
            lblTituloLogin = lbl
            ' The skin from the page's style sheet theme is applied first, so the ID, text, CSS
            ' class and style set below override it.
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblTituloLogin"
            lbl.Text = "SEDWeb - Acesso a Área Restrita"
            lbl.CssClass = "TextoTituloPagina"
            DirectCast(lbl, IAttributeAccessor).SetAttribute("style", "line-height:24px;")
            Return lbl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImage1() As Image
            Dim img As New Image()
            Image1 = img
            img.ApplyStyleSheetSkin(Me)
            img.ID = "Image1"
            img.ImageUrl = "~/AppImagens/SenhaAcesso.jpg"
            ' The offsets left:15px and top:16px are measured from divDadosLogin, the
            ' position:relative div opened in the literal just before this image is added.
            DirectCast(img, IAttributeAccessor).SetAttribute("style", "position:absolute;left:15px; top:16px;")
            Return img
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblUsuario() As Label
            Dim lbl As New Label()
            lblUsuario = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblUsuario"
            lbl.Text = "Usuário"
            lbl.CssClass = "TextoCinzaEscuro"
            ' The label sits at left 130px and its textbox at 210px on the same top of 20px. The
            ' password row repeats this layout at top 50px.
            DirectCast(lbl, IAttributeAccessor).SetAttribute("style", "position:absolute ;left:130px;top:20px;font-size:11pt;")
            Return lbl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtUsuario() As TextBox
            Dim txt As New TextBox()
            txtUsuario = txt
            txt.ApplyStyleSheetSkin(Me)
            txt.ID = "txtUsuario"
            txt.CssClass = "TextoTextBoxPaginas"
            ' text-transform:uppercase only changes how the text is shown; the value keeps the
            ' case it was typed in. ValidarAcesso uppercases both values on the server.
            DirectCast(txt, IAttributeAccessor).SetAttribute("style", "position:absolute ;left:210px;top:20px;text-transform:uppercase;")
            ' MaxLength renders as the input's maxlength attribute, which caps entry at 20
            ' characters in the browser.
            txt.MaxLength = 20
            txt.Width = New Unit(150.0, UnitType.Pixel)
            txt.TabIndex = 1
            Return txt
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblUsuarioEmpty() As Label
            Dim lbl As New Label()
            lblUsuarioEmpty = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblUsuarioEmpty"
            lbl.Text = "* Informe Usuário..."
            lbl.CssClass = "TextoErroValidate"
            ' The label starts hidden through display:none and takes its look from the
            ' TextoErroValidate class.
            DirectCast(lbl, IAttributeAccessor).SetAttribute("style", "left:380px;top:23px;display:none;")
            Return lbl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblSenha() As Label
            Dim lbl As New Label()
            lblSenha = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblSenha"
            lbl.Text = "Senha"
            lbl.CssClass = "TextoCinzaEscuro"
            DirectCast(lbl, IAttributeAccessor).SetAttribute("style", "position:absolute ;left:130px;top:50px;font-size:11pt;")
            Return lbl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSenha() As TextBox
            Dim txt As New TextBox()
            txtSenha = txt
            txt.ApplyStyleSheetSkin(Me)
            txt.ID = "txtSenha"
            txt.CssClass = "TextoTextBoxPaginas"
            txt.TextMode = TextBoxMode.Password
            DirectCast(txt, IAttributeAccessor).SetAttribute("style", "position:absolute ;left:210px;top:50px;text-transform:uppercase;")
            txt.MaxLength = 20
            txt.Width = New Unit(150.0, UnitType.Pixel)
            txt.TabIndex = 2
            txt.Text = "123"
            Return txt
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblSenhaEmpty() As Label
            Dim lbl As New Label()
            lblSenhaEmpty = lbl
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblSenhaEmpty"
            lbl.Text = "* Informe Senha..."
            lbl.CssClass = "TextoErroValidate"
            ' Same hidden start as lblUsuarioEmpty, placed 30px lower (top 53px against 23px) to
            ' line up with the password row.
            DirectCast(lbl, IAttributeAccessor).SetAttribute("style", "left:380px;top:53px;display:none;")
            Return lbl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnLogin() As Button
            Dim btn As New Button()
            btnLogin = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btnLogin"
            btn.Text = "Ok"
            ' Placed inside the 45px-high button div. Cancelar sits at left 410px, which leaves a
            ' 10px gap after this 100px-wide button (300 + 100 = 400).
            DirectCast(btn, IAttributeAccessor).SetAttribute("style", "position:absolute;left:300px;top:10px;")
            btn.Width = New Unit(100.0, UnitType.Pixel)
            btn.Height = New Unit(25.0, UnitType.Pixel)
            ' The click first runs LoginUsuario in the browser. The button posts back only when
            ' that call does not return false, because returning false cancels the submit.
            btn.OnClientClick = "return LoginUsuario();"
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnCancelar() As Button
            Dim btn As New Button()
            btnCancelar = btn
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btnCancelar"
            btn.Text = "Cancelar"
            ' There is no OnClientClick here, so a click always posts back and raises
            ' btnCancelar_Click in LoginSED.
            DirectCast(btn, IAttributeAccessor).SetAttribute("style", "position:absolute;left:410px;top:10px;")
            btn.Width = New Unit(100.0, UnitType.Pixel)
            btn.Height = New Unit(25.0, UnitType.Pixel)
            Return btn
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            ' Children are added in document order: the ScriptManager, then the title, the login
            ' fields and the buttons, with literal layout markup between them. The div tags opened
            ' and closed across these literals must stay balanced.
            Dim frm As New HtmlForm()
            form1 = frm
            frm.ID = "form1"
            Dim manager As ScriptManager
            Dim btnOk, btnCancel As Button
            Dim lblTitulo As Label
            Dim img As Image
            Dim lblUser As Label
            Dim txtUser As TextBox
            Dim lblUserEmpty, lblPassword As Label
            Dim txtPassword As TextBox
            Dim lblPasswordEmpty As Label
            Dim parser As IParserAccessor = frm
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            manager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            ' Markup from the string resource opens the containers around the title label. The
            ' literals added later close them.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13099, 281, True))
            lblTitulo = __BuildControllblTituloLogin()
            parser.AddParsedSubObject(lblTitulo)
            ' Closes the title container and opens divDadosLogin, a 536px by 130px relative box.
            ' That box anchors the absolutely positioned image, labels and textboxes that follow.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            </div>" & vbCrLf & vbCrLf & "            <div id=""divDadosLogin"" style=""position:relative; margin:1px auto 0px auto;width:536px;height:130px;border-bottom:1px solid #C6C6C6;"" >" & vbCrLf & vbCrLf & "                "))
            img = __BuildControlImage1()
            parser.AddParsedSubObject(img)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            lblUser = __BuildControllblUsuario()
            parser.AddParsedSubObject(lblUser)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            txtUser = __BuildControltxtUsuario()
            parser.AddParsedSubObject(txtUser)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            lblUserEmpty = __BuildControllblUsuarioEmpty()
            parser.AddParsedSubObject(lblUserEmpty)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            lblPassword = __BuildControllblSenha()
            parser.AddParsedSubObject(lblPassword)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            txtPassword = __BuildControltxtSenha()
            parser.AddParsedSubObject(txtPassword)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            lblPasswordEmpty = __BuildControllblSenhaEmpty()
            parser.AddParsedSubObject(lblPasswordEmpty)
            ' Ends divDadosLogin and opens a 45px-high relative div that anchors the two
            ' absolutely positioned buttons.
            parser.AddParsedSubObject(New LiteralControl("               " & vbCrLf & "            " & vbCrLf & "            </div>" & vbCrLf & vbCrLf & "            <div style=""position:relative; margin:1px auto 0px auto; width:536px;height:45px;"" >" & vbCrLf & vbCrLf & "                "))
            btnOk = __BuildControlbtnLogin()
            parser.AddParsedSubObject(btnOk)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            btnCancel = __BuildControlbtnCancelar()
            parser.AddParsedSubObject(btnCancel)
            ' Closes the button div and then the outer container that the resource markup opened
            ' before the title.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "            </div>" & vbCrLf & vbCrLf & vbCrLf & "        </div>" & vbCrLf & vbCrLf & "    "))
            Return frm
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As loginsed_aspx)
            ' InitializeCulture runs before any control is created, so culture settings are
            ' already in effect while the tree is built.
            InitializeCulture()
            Dim head As HtmlHead
            Dim frm As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf & vbCrLf))
            head = __BuildControlHead1()
            ' The head must be added before the body literal so that it renders inside html and
            ' ahead of body.
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<body class=""Paginabody"">" & vbCrLf & vbCrLf & "    "))
            frm = __BuildControlform1()
            parser.AddParsedSubObject(frm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must run before __BuildControlTree, because the resource-based literal controls read
            ' their markup from the pointer registered here.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            ' Ties the page to the wrapped dependency list from the constructor, so edits to
            ' either file are detected.
            AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation for this page's form, query string and cookie values.
            ' They are checked when first read, and input that looks like markup raises an error.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -284888517
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
