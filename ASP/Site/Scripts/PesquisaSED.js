// Funções de cliente da pesquisa de documentos (PesquisaSED.aspx).

// Os controles ficam dentro de contêineres de nomes: são achados pelo fim do id.
function Campo(nome) {
    var campo = document.querySelector('[id$="' + nome + '"]');
    if (campo && !('value' in campo)) campo = campo.querySelector('input, textarea') || campo;
    return campo;
}

function Erro(erro) {
    window.location.href = 'Erro.aspx';
}

function btnPesquisa() {
    return true;
}

function VerificaSelecao() {
    if (window.grdVisualiza && grdVisualiza.GetSelectedRowCount() > 0) return true;
    alert('Selecione um documento na lista.');
    return false;
}

function mascara(campo, funcao) {
    setTimeout(function () { campo.value = funcao(campo.value); }, 1);
}

function soNumeros(valor) {
    return valor.replace(/\D/g, '');
}

// Mostra o nome achado pelo método da página no rótulo e no campo oculto (que volta ao servidor).
function MostraDescricao(rotulo, oculto, nome) {
    Campo(rotulo).innerHTML = '';
    Campo(rotulo).appendChild(document.createTextNode(nome || ''));
    Campo(oculto).value = nome || '';
}

function ValidaTipoDocumento() {
    var codigo = Campo('txtTipoDocumento').value;
    if (codigo === '') return MostraDescricao('lblDescTipoDocumento', 'DescTipoDocumento', '');
    PageMethods.ValidarTipoDocumento(codigo, function (nome) {
        MostraDescricao('lblDescTipoDocumento', 'DescTipoDocumento', nome);
    }, Erro);
}

function ValidaInteressado() {
    var codigo = Campo('txtInteressado').value;
    if (codigo === '') return;
    PageMethods.ValidarInteressado(codigo, function (nome) {
        Campo('txtNomeInteressado').value = nome || '';
    }, Erro);
}

function ValidaClassificacaoDoc() {
    var codigo = Campo('txtClassificacaoDoc').value;
    if (codigo === '') return MostraDescricao('lblDescClassificacaoDoc', 'DescClassificacaoDoc', '');
    PageMethods.ValidarClassificacaoDoc(codigo, function (nome) {
        MostraDescricao('lblDescClassificacaoDoc', 'DescClassificacaoDoc', nome);
    }, Erro);
}

// Não há consulta de interessados nem de classificações nesta parte do sistema: os botões
// conferem o código digitado.
function ConsultaInteressado() {
    ValidaInteressado();
    return false;
}

function ConsultaClassificacaoDoc() {
    ValidaClassificacaoDoc();
    return false;
}

// As consultas abrem numa janela modal; a lista da pesquisa sai da sessão enquanto ela está aberta.
function AbrirJanela(pagina) {
    PageMethods.LimpaSessaoCadastrosBasicos(pagina, function (url) {
        document.getElementById('frmModal').src = url;
        document.getElementById('divModal').style.display = 'block';
    }, Erro);
    return false;
}

// Fecha a janela modal e devolve à sessão a lista da pesquisa.
function FecharJanela() {
    document.getElementById('divModal').style.display = 'none';
    document.getElementById('frmModal').src = 'about:blank';
    PageMethods.RestauraSessaoCadastrosBasicos({
        bolPesqResumo: Campo('rbDescResumida').checked,
        bolPesqPalavrasSeparadas: Campo('rbPalavrasSeparadas').checked,
        bolPesqPalavrasJuntas: Campo('rbPalavrasJuntas').checked,
        bolPesqSemPalavra: Campo('rbContemPalavras').checked,
        strBuscaPalavras: Campo('txtBuscaPalavras').value,
        strDataInicial: Campo('datDocInicial').value,
        strDataFinal: Campo('datDocFinal').value,
        strExercicio: Campo('txtExercicio').value,
        strNDocumento: Campo('txtNDocumento').value,
        strTipoDocumento: Campo('txtTipoDocumento').value,
        strInteressado: Campo('txtInteressado').value,
        strInteressadoNome: Campo('txtNomeInteressado').value,
        strClassificacaoDoc: Campo('txtClassificacaoDoc').value
    }, null, Erro);
}

function ConsultaTipoDocumento() {
    return AbrirJanela('PesqTipoDocumento.aspx');
}

// Chamada pela consulta de tipos de documento com o tipo escolhido.
function RetornoTipoDocumento(codigo, nome) {
    Campo('txtTipoDocumento').value = codigo;
    MostraDescricao('lblDescTipoDocumento', 'DescTipoDocumento', nome);
    FecharJanela();
}

function ConsultaAnexosDoc() {
    AbrirJanela('AnexosDoc.aspx');
}

function ConsultaDetalheDoc() {
    AbrirJanela('DetalheDoc.aspx');
}
