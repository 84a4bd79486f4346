/* Infinite scroll pager: the next records load as the end of the list comes within the scroll offset of the window's bottom (see page-scripts.js). */
window.addEventListener('scroll', function () {
	document.querySelectorAll('.list-pagination[data-style="inifintescroll"]').forEach(function (box) {
		var offset = parseInt(box.getAttribute('data-scroll-offset'), 10) || 0;
		if (box.loadNext && box.getBoundingClientRect().top - window.innerHeight <= offset) {
			box.loadNext();
		}
	});
});
