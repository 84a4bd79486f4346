<?php
/* Rows of an uploaded CSV or JSON file, inserted into a table by a list page's import. */
class Importer {
	/* The rows of the uploaded file: CSV lines as arrays of values, JSON as it is decoded; none when its kind is not enabled. */
	public static function read_upload($field, $csv, $json, $separator = ',', $quote = '"') {
		if (empty($_FILES[$field]['tmp_name']) || !is_uploaded_file($_FILES[$field]['tmp_name'])) {
			return array();
		}
		$file = $_FILES[$field]['tmp_name'];
		if (strtolower(pathinfo($_FILES[$field]['name'], PATHINFO_EXTENSION)) == 'json') {
			return $json ? (array)json_decode(file_get_contents($file), true) : array();
		}
		if (!$csv) {
			return array();
		}
		$rows = array();
		$handle = fopen($file, 'r');
		while (($row = fgetcsv($handle, 0, $separator, $quote)) !== false) {
			if ($row !== array(null)) {
				$rows[] = $row;
			}
		}
		fclose($handle);
		return $rows;
	}

	/* Inserts the rows and returns how many went in. The columns are the given fields in order,
	   else the first CSV line (a header) or the keys of the JSON objects. In a transaction, one
	   failed insert undoes them all; otherwise the failed rows are skipped. */
	public static function insert_rows($controller, $table, $rows, $fields, $transactional) {
		$fields = array_values($fields);
		if (empty($fields) && !empty($rows) && array_keys($rows[0]) === range(0, count($rows[0]) - 1)) {
			$fields = array_map('trim', array_shift($rows));
		}
		$count = 0;
		$db = $controller->db();
		if ($transactional) {
			$db->beginTransaction();
		}
		foreach ($rows as $row) {
			$data = array();
			foreach ((array)$row as $key => $value) {
				$name = is_int($key) ? (isset($fields[$key]) ? $fields[$key] : '') : $key;
				if ($controller->is_column_name($name) && (empty($fields) || in_array($name, $fields))) {
					$data[$name] = $value === '' ? null : $value;
				}
			}
			try {
				$controller->insert_record($table, $data);
				$count++;
			} catch (PDOException $e) {
				if ($transactional) {
					$db->rollBack();
					$controller->set_flash_msg($e->getMessage(), 'danger');
					return 0;
				}
			}
		}
		if ($transactional) {
			$db->commit();
		}
		return $count;
	}
}
