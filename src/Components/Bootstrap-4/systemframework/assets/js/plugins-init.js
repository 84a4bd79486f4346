/* Start-up code of the page plugins; each part is filled in only when a page uses that plugin. */
__dropzonefilesettingsjs
document.addEventListener('DOMContentLoaded', function () {
	__htmleditorplugininit
	__dateplugininitjs
	__smartwizardplugininitjs
	__ionsliderplugininitjs
	__selectizeplugininit
	__dropzonefileuploadplugininitjs
	__editableplugininit
	__inputmaskplugininit
});
