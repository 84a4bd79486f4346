<?php
/* Base of every page controller: database access, views, messages and redirects. */
class BaseController {
	/* Upload settings of the form file fields. */
	public $file_upload_settings = array(
__allfileuploadsettings
	);
	public $view_data = null;
	public $page_view = '';
	public $redirect_to = null;
	private static $pdo = null;

	function __construct() {
		__csrfcheckstatment
	}

	/* The database connection, opened on first use. */
	public function db() {
		if (self::$pdo === null) {
			$port = DB_PORT !== '' ? ';port=' . DB_PORT : '';
			switch (DB_TYPE) {
				case 'sqlite':
					$dsn = 'sqlite:' . DB_NAME;
					break;
				case 'pgsql':
					$dsn = 'pgsql:host=' . DB_HOST . $port . ';dbname=' . DB_NAME;
					break;
				case 'sqlsrv':
					$dsn = 'sqlsrv:Server=' . DB_HOST . ';Database=' . DB_NAME;
					break;
				default:
					$dsn = 'mysql:host=' . DB_HOST . $port . ';dbname=' . DB_NAME . ';charset=' . DB_CHARSET;
			}
			self::$pdo = new PDO($dsn, DB_USERNAME, DB_PASSWORD, array(
				PDO::ATTR_ERRMODE => PDO::ERRMODE_EXCEPTION,
				PDO::ATTR_DEFAULT_FETCH_MODE => PDO::FETCH_ASSOC));
		}
		return self::$pdo;
	}

	/* Runs one statement, its values bound as parameters. */
	public function query($sql, $params = array()) {
		$stmt = $this->db()->prepare($sql);
		$stmt->execute($params);
		return $stmt;
	}

	/* Shows app/views/partials/<view> inside app/views/layouts/<layout>. */
	public function render_view($view, $data = null, $layout = 'main_layout.php') {
		$this->view_data = $data;
		$this->page_view = 'app/views/partials/' . $view;
		include 'app/views/layouts/' . $layout;
	}

	/* Called by the layout where the page goes; the view sees its data as $data. */
	public function render_body() {
		$data = $this->view_data;
		include $this->page_view;
	}

	/* A message shown once on the next page (see Html::flash_msg). */
	public function set_flash_msg($msg, $type = 'success') {
		$_SESSION['flash_msg'] = array($msg, $type);
	}

	public function redirect($path) {
		header('Location: ' . SITE_ADDR . ltrim($path, '/'));
		exit;
	}
__auditlogcode
}
