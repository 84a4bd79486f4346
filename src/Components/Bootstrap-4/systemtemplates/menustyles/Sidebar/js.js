/* Sidebar menu: the button in the top bar shows and hides the side menu. */
document.addEventListener('DOMContentLoaded', function () {
	var btn = document.getElementById('sidebar-toggle');
	if (btn) {
		btn.onclick = function () { document.body.classList.toggle('sidebar-hidden'); };
	}
});
