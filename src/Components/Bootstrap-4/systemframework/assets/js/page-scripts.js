/* Page scripts: the links and titles of the page components, record prompts and selections, and the client events of the form fields. */
var siteAddr = (document.currentScript ? document.currentScript.src : '').replace(/assets\/js\/page-scripts\.js.*$/, '');
document.addEventListener('DOMContentLoaded', function () {
	/* The printable page of the Print export opens the browser's print dialog. */
	if (/[?&]export=print(&|$)/.test(location.search)) {
		window.addEventListener('load', function () { window.print(); });
	}
	/* Component buttons carry their path, text and icon as attributes (the icon in a template). */
	document.querySelectorAll('a[data-page-link]').forEach(function (a) {
		var icon = a.querySelector('template.link-icon');
		var iconHtml = icon ? icon.innerHTML.replace(/^\s*icon="/, '').replace(/"\s*$/, '') : '';
		a.href = siteAddr + (a.getAttribute('path') || '');
		a.innerHTML = iconHtml + ' ';
		a.appendChild(document.createTextNode(a.getAttribute('text') || ''));
	});
	document.querySelectorAll('[data-html-element]').forEach(function (el) {
		var h = document.createElement(el.getAttribute('tag') || 'div');
		h.className = el.getAttribute('class') || '';
		h.textContent = el.getAttribute('text') || '';
		el.parentNode.replaceChild(h, el);
	});
	document.querySelectorAll('[data-component-title]').forEach(function (el) {
		el.textContent = el.getAttribute('text') || '';
	});
	/* Links that delete ask first. */
	document.querySelectorAll('a[data-prompt-msg]').forEach(function (a) {
		var msg = a.getAttribute('data-prompt-msg');
		if (msg) {
			a.addEventListener('click', function (e) {
				if (!confirm(msg)) {
					e.preventDefault();
					e.stopImmediatePropagation();
				}
			});
		}
	});
	document.querySelectorAll('.toggle-check-all').forEach(function (box) {
		box.addEventListener('change', function () {
			document.querySelectorAll('.record-check').forEach(function (c) { c.checked = box.checked; });
		});
	});
	document.querySelectorAll('a.delete-selected').forEach(function (a) {
		a.addEventListener('click', function (e) {
			e.preventDefault();
			var ids = Array.prototype.map.call(document.querySelectorAll('.record-check:checked'), function (c) { return c.value; });
			if (ids.length) {
				window.location = a.getAttribute('data-path') + '/' + ids.map(encodeURIComponent).join(',');
			}
		});
	});
	__allclientevents
});
