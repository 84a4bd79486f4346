/* Fixed Top menu: the link of the current page is marked active. */
document.addEventListener('DOMContentLoaded', function () {
	var links = document.querySelectorAll('#topbar a.nav-link');
	for (var i = 0; i < links.length; i++) {
		if (links[i].href === location.href) { links[i].parentNode.className += ' active'; }
	}
});
