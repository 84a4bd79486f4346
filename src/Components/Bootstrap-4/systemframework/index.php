<?php
/* Front controller: a request for <page>/<action>/<arg>... runs <Page>Controller::<action>(<arg>...). */
session_start();
chdir(__DIR__);
require_once 'config.php';

spl_autoload_register(function ($class) {
	foreach (array('app/controllers/', 'app/models/', 'system/', 'helpers/', 'libs/') as $dir) {
		if (is_file($dir . $class . '.php')) {
			require_once $dir . $class . '.php';
			return;
		}
	}
});

/* The signed-in user's record, or one field of it (null when nobody is signed in). */
function get_active_user($field = null) {
	$user = isset($_SESSION[APP_ID . '_user']) ? $_SESSION[APP_ID . '_user'] : null;
	if ($field === null || $user === null) {
		return $user;
	}
	return isset($user[$field]) ? $user[$field] : null;
}

/* A phrase of the current language (languages/<language>.ini), or the key made readable. */
function get_lang($key) {
	static $phrases = null;
	if ($phrases === null) {
		$lang = isset($_SESSION['lang']) ? $_SESSION['lang'] : DEFAULT_LANGUAGE;
		$file = 'languages/' . basename($lang) . '.ini';
		$phrases = is_file($file) ? parse_ini_file($file) : array();
	}
	return isset($phrases[$key]) ? $phrases[$key] : ucfirst(str_replace('_', ' ', $key));
}

function print_lang($key) {
	echo get_lang($key);
}

/* A request value (GET or POST), or $default when it is not given. */
function get_value($name, $default = null) {
	if (isset($_POST[$name])) {
		return $_POST[$name];
	}
	return isset($_GET[$name]) ? $_GET[$name] : $default;
}

function is_post_request() {
	return $_SERVER['REQUEST_METHOD'] === 'POST';
}

function is_ajax() {
	return !empty($_SERVER['HTTP_X_REQUESTED_WITH']) && strtolower($_SERVER['HTTP_X_REQUESTED_WITH']) == 'xmlhttprequest';
}

/* Writes the address of a page of the app, e.g. print_link('orders/view/5'). */
function print_link($path) {
	echo Html::escape(preg_match('#^[a-z]+:#i', $path) ? $path : SITE_ADDR . ltrim($path, '/'));
}

function datetime_now() {
	return date('Y-m-d H:i:s');
}

/* "3 days ago", "in 2 hours". */
function relative_date($date) {
	$time = strtotime((string)$date);
	if ($time === false) {
		return $date;
	}
	$diff = time() - $time;
	$units = array('year' => 31536000, 'month' => 2592000, 'day' => 86400, 'hour' => 3600, 'minute' => 60);
	foreach ($units as $unit => $seconds) {
		$n = (int)floor(abs($diff) / $seconds);
		if ($n >= 1) {
			$text = $n . ' ' . $unit . ($n > 1 ? 's' : '');
			return $diff >= 0 ? "$text ago" : "in $text";
		}
	}
	return 'just now';
}

function user_login_status() {
	return get_active_user() !== null;
}

/* The signed-in user's id, name, role, photo and e-mail, for the pages of an app with sign-in. */
foreach (array('USER_ID', 'USER_NAME', 'USER_ROLE', 'USER_PHOTO', 'USER_EMAIL') as $name) {
	if (defined($name . '_FIELD') && !defined($name)) {
		define($name, get_active_user(constant($name . '_FIELD')));
	}
}

$base = rtrim(str_replace('\\', '/', dirname($_SERVER['SCRIPT_NAME'])), '/');
$url = isset($_GET['url']) ? $_GET['url'] : substr(parse_url($_SERVER['REQUEST_URI'], PHP_URL_PATH), strlen($base));
$parts = array_values(array_filter(explode('/', trim($url, '/')), 'strlen'));
if (empty($parts)) {
	$parts = explode('/', DEFAULT_PAGE);
}
/* masterdetail/index/<master>/<detail>/<value> shows the detail table's pages: they run under its name and permissions. */
define('PAGE_NAME', strtolower($parts[0] == 'masterdetail' && isset($parts[3]) ? $parts[3] : $parts[0]));
$action = isset($parts[1]) ? strtolower($parts[1]) : 'index';
$controller = ucfirst(strtolower($parts[0])) . 'Controller';
/* A table's list page is its index action; menus and filters also reach it as <table>/list. */
if ($action == 'list' && class_exists($controller) && !method_exists($controller, 'list')) {
	$action = 'index';
}
define('PAGE_ACTION', $action);
if (!preg_match('/^[a-z0-9_]+$/', PAGE_NAME . PAGE_ACTION) || !class_exists($controller) || !method_exists($controller, PAGE_ACTION)) {
	http_response_code(404);
	exit('Page not found');
}
call_user_func_array(array(new $controller(), PAGE_ACTION), array_slice($parts, 2));
