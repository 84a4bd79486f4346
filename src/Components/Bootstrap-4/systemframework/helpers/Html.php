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

	/* The errors of the form just posted. */
	public static function page_errors($controller) {
		if (empty($controller->page_errors)) {
			return '';
		}
		$html = '<div class="alert alert-danger page-errors">';
		foreach ($controller->page_errors as $msg) {
			$html .= '<div>' . self::escape($msg) . '</div>';
		}
		return $html . '</div>';
	}

	/* The current address sorted on $field, the direction turned over when it is already sorted on it. */
	public static function sort_link($field) {
		$query = $_GET;
		unset($query['url']);
		$desc = isset($query['orderby']) && $query['orderby'] == $field && (!isset($query['ordertype']) || $query['ordertype'] != 'desc');
		$query['orderby'] = $field;
		$query['ordertype'] = $desc ? 'desc' : 'asc';
		return '?' . self::escape(http_build_query($query));
	}

	public static function export_link($format) {
		$query = $_GET;
		unset($query['url']);
		$query['export'] = $format;
		return '?' . self::escape(http_build_query($query));
	}

	/* Image tags for a field holding one or more image paths separated by commas. */
	public static function image_tags($value, $width, $height, $max = '') {
		$files = array_filter(explode(',', (string)$value), 'strlen');
		if ((int)$max > 0) {
			$files = array_slice($files, 0, (int)$max);
		}
		$html = '';
		foreach ($files as $file) {
			$src = preg_match('#^https?://#', $file) ? $file : SITE_ADDR . ltrim($file, '/');
			$html .= '<img class="img-thumbnail" src="' . self::escape($src) . '" style="max-width:' . (int)$width . 'px;max-height:' . (int)$height . 'px" alt="">';
		}
		return $html;
	}
}
