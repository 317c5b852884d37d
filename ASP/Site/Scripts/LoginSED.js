// Acesso à área restrita (LoginSED.aspx): o botão Ok chama o método da página ValidarAcesso.
function LoginUsuario() {
    var usuario = document.querySelector('[id$="txtUsuario"]');
    var senha = document.querySelector('[id$="txtSenha"]');
    var mensagem = document.getElementById('divMensagemLogin');

    document.querySelector('[id$="lblUsuarioEmpty"]').style.display = usuario.value === '' ? 'inline' : 'none';
    document.querySelector('[id$="lblSenhaEmpty"]').style.display = senha.value === '' ? 'inline' : 'none';
    mensagem.innerHTML = '';

    if (usuario.value !== '' && senha.value !== '') {
        PageMethods.ValidarAcesso(usuario.value, senha.value, function (resposta) {
            if (!resposta) {
                window.location.href = 'Default.aspx';
            } else {
                mensagem.appendChild(document.createTextNode(resposta));
            }
        }, function () {
            window.location.href = 'Erro.aspx';
        });
    }
    return false;
}
