<?php
/* Saves the files of an upload field into its upload folder (BaseController::$file_upload_settings)
   and returns their paths, joined with commas. */
class Uploader {
	public static function save($controller, $field, $files, $current) {
		$setting = array('upload_dir' => 'uploads/files/', 'extensions' => '', 'max_size' => 0, 'filename_prefix' => '');
		foreach ($controller->file_upload_settings as $name => $s) {
			if (substr($name, -strlen('_' . $field)) === '_' . $field) {
				$setting = array_merge($setting, $s);
			}
		}
		$dir = rtrim($setting['upload_dir'], '/') . '/';
		if (!is_dir($dir)) {
			mkdir($dir, 0775, true);
		}
		$names = (array)$files['name'];
		$tmps = (array)$files['tmp_name'];
		$sizes = (array)$files['size'];
		$saved = array();
		foreach ($names as $i => $name) {
			if ($name === '' || !is_uploaded_file($tmps[$i])) {
				continue;
			}
			$ext = strtolower(pathinfo($name, PATHINFO_EXTENSION));
			$allowed = array_filter(array_map(function ($e) { return strtolower(trim($e, " .")); }, explode(',', $setting['extensions'])), 'strlen');
			if ((!empty($allowed) && !in_array($ext, $allowed)) || ($setting['max_size'] > 0 && $sizes[$i] > $setting['max_size'] * 1024 * 1024)) {
				$controller->set_page_error("$name: file type or size not allowed");
				continue;
			}
			$target = $dir . $setting['filename_prefix'] . uniqid() . '.' . $ext;
			if (move_uploaded_file($tmps[$i], $target)) {
				$saved[] = $target;
			}
		}
		return empty($saved) ? $current : implode(',', $saved);
	}
}
