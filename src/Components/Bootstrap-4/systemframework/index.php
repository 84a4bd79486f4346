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

/* A phrase of the current language (languages/<language>.ini), or the key itself. */
function get_lang($key) {
	static $phrases = null;
	if ($phrases === null) {
		$lang = isset($_SESSION['lang']) ? $_SESSION['lang'] : DEFAULT_LANGUAGE;
		$file = 'languages/' . basename($lang) . '.ini';
		$phrases = is_file($file) ? parse_ini_file($file) : array();
	}
	return isset($phrases[$key]) ? $phrases[$key] : $key;
}

function print_lang($key) {
	echo get_lang($key);
}

$base = rtrim(str_replace('\\', '/', dirname($_SERVER['SCRIPT_NAME'])), '/');
$url = isset($_GET['url']) ? $_GET['url'] : substr(parse_url($_SERVER['REQUEST_URI'], PHP_URL_PATH), strlen($base));
$parts = array_values(array_filter(explode('/', trim($url, '/')), 'strlen'));
if (empty($parts)) {
	$parts = array(DEFAULT_PAGE);
}
define('PAGE_NAME', strtolower($parts[0]));
define('PAGE_ACTION', isset($parts[1]) ? strtolower($parts[1]) : 'index');
$controller = ucfirst(PAGE_NAME) . 'Controller';
if (!preg_match('/^[a-z0-9_]+$/', PAGE_NAME . PAGE_ACTION) || !class_exists($controller) || !method_exists($controller, PAGE_ACTION)) {
	http_response_code(404);
	exit('Page not found');
}
call_user_func_array(array(new $controller(), PAGE_ACTION), array_slice($parts, 2));
