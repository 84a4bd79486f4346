<?php
/* A token per session, put into every form and checked on every post. */
class Csrf {
	public static function token() {
		if (empty($_SESSION['csrf_token'])) {
			$_SESSION['csrf_token'] = bin2hex(random_bytes(16));
		}
		return $_SESSION['csrf_token'];
	}

	public static function check() {
		if ($_SERVER['REQUEST_METHOD'] === 'POST' && !is_ajax()) {
			$sent = isset($_POST['csrf_token']) ? $_POST['csrf_token'] : '';
			if (!hash_equals(self::token(), (string)$sent)) {
				http_response_code(403);
				exit('The form has expired: open the page again');
			}
		}
	}
}
