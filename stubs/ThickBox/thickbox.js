// Stand-in for ThickBox, the jQuery plug-in that the booking pages' "thickbox" links rely on (SeldeLin
// Machine.aspx.vb, SONew.aspx.vb) and that no registry here serves. Only what those pages use: a
// click on an a.thickbox, or on anything inside one, opens the link's page (its URL cut at "TB_")
// in an iframe over the page, sized by the link's width and height and captioned by its title;
// tb_remove() closes it. Copied into the served site by hosting/start-sales.sh.
document.addEventListener('click', function (e) {
    var link = e.target.closest && e.target.closest('a.thickbox');
    if (!link) return;
    e.preventDefault();
    e.stopPropagation();
    var url = link.getAttribute('href'), size = function (name) {
        var m = new RegExp('[?&]' + name + '=(\\d+)').exec(url);
        return m ? m[1] + 'px' : '';
    };
    tb_remove();
    var overlay = document.createElement('div'), box = document.createElement('div');
    overlay.id = 'TB_overlay';
    overlay.style.cssText = 'position:fixed;top:0;left:0;width:100%;height:100%;background:#000;opacity:.6;z-index:100';
    box.id = 'TB_window';
    box.style.cssText = 'position:fixed;top:50%;left:50%;transform:translate(-50%,-50%);background:#fff;border:4px solid #525252;z-index:102';
    box.innerHTML = '<div style="padding:4px;background:#e8e8e8"><span id="TB_ajaxWindowTitle"></span>' +
        '<a href="#" id="TB_closeWindowButton" style="float:right" onclick="tb_remove(); return false;">close</a></div>' +
        '<iframe id="TB_iframeContent" name="TB_iframeContent" frameborder="0"></iframe>';
    box.querySelector('#TB_ajaxWindowTitle').textContent = link.title || '';
    var frame = box.querySelector('iframe');
    frame.style.width = size('width');
    frame.style.height = size('height');
    frame.src = url.split('TB_')[0];
    document.body.appendChild(overlay);
    document.body.appendChild(box);
}, true);

function tb_remove() {
    ['TB_window', 'TB_overlay'].forEach(function (id) {
        var el = document.getElementById(id);
        if (el) el.parentNode.removeChild(el);
    });
    return false;
}
