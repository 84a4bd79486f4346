<?php
/* Small HTML helpers for the page views. */
class Html {
	public static function escape($text) {
		return htmlspecialchars((string)$text, ENT_QUOTES, 'UTF-8');
	}

	/* A link to a page of the app, e.g. Html::link('orders/add', 'Add'). */
	public static function link($path, $label, $class = '') {
		return '<a href="' . SITE_ADDR . self::escape(ltrim($path, '/')) . '" class="' . self::escape($class) . '">' . self::escape($label) . '</a>';
	}

	/* The message set with set_flash_msg, shown once. */
	public static function flash_msg() {
		if (empty($_SESSION['flash_msg'])) {
			return '';
		}
		list($msg, $type) = $_SESSION['flash_msg'];
		unset($_SESSION['flash_msg']);
		return '<div class="flash-msg alert alert-' . self::escape($type) . '">' . self::escape($msg) . '</div>';
	}
}
