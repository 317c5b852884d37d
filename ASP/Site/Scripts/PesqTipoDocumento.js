// Funções de cliente da consulta de tipos de documento (PesqTipoDocumento.aspx).

// OK devolve o tipo escolhido à pesquisa que abriu a consulta.
function onOk() {
    if (grdVisualiza.GetSelectedRowCount() === 0) {
        alert('Selecione um tipo de documento na lista.');
        return false;
    }
    if (parent.RetornoTipoDocumento) {
        parent.RetornoTipoDocumento(grdVisualiza.GetSelectedFieldValues('CODIGO_TPO')[0], grdVisualiza.GetSelectedFieldValues('NOME_TPO')[0]);
    }
    return false;
}

function onCancelar() {
    if (parent.FecharJanela) parent.FecharJanela();
    return false;
}

// Sair, quando a consulta não foi aberta pela pesquisa.
function VoltarMenu() {
    window.top.location.href = 'Default.aspx';
}
