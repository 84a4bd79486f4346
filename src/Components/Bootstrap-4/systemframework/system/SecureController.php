<?php
/* Base of the page controllers of an app with sign-in: the statements below check the user and the page access. */
class SecureController extends BaseController {
	/* Pages that can be opened without signing in. */
	public $open_pages = array(__allpageexclude);

	function __construct() {
		parent::__construct();
		__initpageaccessmanager
		__controllerstatus
	}
}
