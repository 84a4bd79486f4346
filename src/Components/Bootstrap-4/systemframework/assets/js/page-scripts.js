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
	/* Load more and infinite scroll pagers: the next page's records are fetched and added to the list. */
	document.querySelectorAll('.list-pagination[data-style="loadmore"], .list-pagination[data-style="inifintescroll"]').forEach(function (box) {
		box.loadNext = function () {
			var next = box.querySelector('a[rel=next]');
			if (!next || box.loading) {
				return;
			}
			box.loading = true;
			box.innerHTML = '<div class="text-muted small">' + box.getAttribute('data-indicator') + '</div>';
			fetch(next.href).then(function (r) { return r.text(); }).then(function (html) {
				var page = new DOMParser().parseFromString(html, 'text/html');
				var rows = document.querySelector('.page-data'), more = page.querySelector('.page-data');
				while (rows && more && more.firstElementChild) {
					rows.appendChild(more.firstElementChild);
				}
				var pager = page.querySelector('.list-pagination');
				box.innerHTML = pager ? pager.innerHTML : '';
				box.loading = false;
				showPager();
			});
		};
		function showPager() {
			box.querySelectorAll('.pagination, form').forEach(function (el) { el.style.display = 'none'; });
			if (!box.querySelector('a[rel=next]')) {
				box.insertAdjacentHTML('beforeend', '<div class="text-muted small">' + box.getAttribute('data-load-completed') + '</div>');
			} else if (box.getAttribute('data-style') == 'loadmore') {
				var button = document.createElement('button');
				button.className = 'btn btn-sm btn-secondary load-more';
				button.textContent = box.getAttribute('data-load-more');
				button.addEventListener('click', box.loadNext);
				box.appendChild(button);
			}
		}
		showPager();
	});
	__allclientevents
});
