// Posts to the program's remote-control server and gives back its JSON answer.
function post(ruta, cuerpo) {
    return fetch(ruta, { method: 'POST', body: cuerpo || '' }).then(function (r) { return r.json(); });
}
