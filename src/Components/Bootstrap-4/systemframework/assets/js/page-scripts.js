/* Page scripts: the client events of the form fields. */
document.addEventListener('DOMContentLoaded', function () {
	__allclientevents
});
