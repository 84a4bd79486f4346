<?php
/* A small sum the user must answer before a form is saved. */
class Captcha {
	public static function question() {
		$a = random_int(1, 9);
		$b = random_int(1, 9);
		$_SESSION['captcha_answer'] = $a + $b;
		return "$a + $b = ?";
	}

	public static function check($controller) {
		$answer = isset($_SESSION['captcha_answer']) ? $_SESSION['captcha_answer'] : null;
		unset($_SESSION['captcha_answer']);
		if ($answer === null || (int)get_value('captcha_answer', '') !== $answer) {
			$controller->set_page_error('The answer to the question is wrong');
		}
	}
}
