<?php
/* masterdetail/index/<master>/<detail>/<value>: the detail records of one master record. */
class MasterdetailController extends __controllertype {
	function index($master = '', $detail = '', $value = '') {
		$view = strtolower(basename($master)) . '/' . strtolower(basename($detail)) . '-pages.php';
		if (!is_file('app/views/partials/' . $view)) {
			http_response_code(404);
			exit('Page not found');
		}
		$this->render_view($view, array('master' => $master, 'detail' => $detail, 'value' => $value), 'info_layout.php');
	}
}
