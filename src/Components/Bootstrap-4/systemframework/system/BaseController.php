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
	public $page_title = '';
	/* The export settings of the page being exported (render_export), read by the report layout. */
	public $export_settings = array();
	/* The statement last run (query), which the audit log keeps with the action. */
	public $last_query = '';
	public $show_header = true;
	/* Soft delete column and its "deleted" value; set by the table controllers that use it. */
	public $soft_delete_field = '';
	public $soft_delete_value = '';
	/* Validation rules of the form being saved: field => 'required|valid_email|max_len,100'. */
	public $rules = array();
	public $page_errors = array();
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
		$this->last_query = $sql;
		$stmt = $this->db()->prepare($sql);
		$stmt->execute($params);
		return $stmt;
	}

	/* Shows app/views/partials/<view> inside app/views/layouts/<layout> (no layout: the view alone). */
	public function render_view($view, $data = null, $layout = 'main_layout.php') {
		$this->view_data = $data;
		$this->page_view = 'app/views/partials/' . $view;
		if ($layout === null) {
			return $this->render_body();
		}
		include 'app/views/layouts/' . $layout;
	}

	public function set_page_error($msg) {
		$this->page_errors[] = $msg;
	}

	/* Adds a condition written in SQL (a page's Where or Having setting) when it is not empty. */
	public function add_filter(&$list, $sql) {
		$sql = trim((string)$sql);
		if ($sql !== '') {
			$list[] = "($sql)";
		}
	}

	/* Column names from a request (sort field, filter field) may only be plain names. */
	public function is_column_name($name) {
		return (bool)preg_match('/^[a-zA-Z_][a-zA-Z0-9_]*(\.[a-zA-Z_][a-zA-Z0-9_]*)?$/', $name);
	}

	/* The posted values of the form's fields; list fields (several choices) are joined with commas. */
	public function form_data($fields, $arrayfields = array(), $source = null) {
		$source = $source === null ? $_POST : $source;
		$data = array();
		foreach ($fields as $field) {
			$value = isset($source[$field]) ? $source[$field] : null;
			if (is_array($value) || in_array($field, $arrayfields)) {
				$value = implode(',', (array)$value);
			}
			if (isset($_FILES[$field]) && is_array($_FILES[$field]['name'])) {
				$value = Uploader::save($this, $field, $_FILES[$field], $value);
			} elseif (isset($_FILES[$field]) && $_FILES[$field]['name'] !== '') {
				$value = Uploader::save($this, $field, $_FILES[$field], $value);
			} elseif (isset($source[$field . '_current']) && ($value === null || $value === '')) {
				$value = $source[$field . '_current'];
			}
			$data[$field] = is_string($value) ? trim($value) : $value;
		}
		return $data;
	}

	/* Checks $data against $this->rules; each failure becomes a page error. Empty optional values are stored as NULL. */
	public function validate_form(&$data) {
		foreach ($this->rules as $field => $rules) {
			$value = isset($data[$field]) ? $data[$field] : (isset($_POST[$field]) ? $_POST[$field] : '');
			$label = ucwords(str_replace('_', ' ', $field));
			foreach (array_filter(explode('|', $rules), 'strlen') as $rule) {
				$parts = explode(',', $rule, 2);
				$name = $parts[0];
				$arg = isset($parts[1]) ? $parts[1] : '';
				if ($name != 'required' && ($value === '' || $value === null)) {
					continue;
				}
				$ok = true;
				switch ($name) {
					case 'required': $ok = $value !== '' && $value !== null; break;
					case 'valid_email': $ok = filter_var($value, FILTER_VALIDATE_EMAIL) !== false; break;
					case 'valid_url': $ok = filter_var($value, FILTER_VALIDATE_URL) !== false; break;
					case 'numeric': $ok = is_numeric($value); break;
					case 'integer': $ok = filter_var($value, FILTER_VALIDATE_INT) !== false; break;
					case 'min_len': $ok = mb_strlen($value) >= (int)$arg; break;
					case 'max_len': $ok = mb_strlen($value) <= (int)$arg; break;
					case 'min_numeric': $ok = is_numeric($value) && $value >= $arg; break;
					case 'max_numeric': $ok = is_numeric($value) && $value <= $arg; break;
					case 'regex': $ok = (bool)preg_match($arg, $value); break;
					case 'equalsfield': $ok = isset($_POST[$arg]) && $value === $_POST[$arg]; break;
				}
				if (!$ok) {
					$this->set_page_error("$label: " . str_replace('_', ' ', $name) . ($arg !== '' && $name != 'regex' ? " $arg" : ''));
					break;
				}
			}
		}
		foreach ($data as $field => $value) {
			if ($value === '') {
				$data[$field] = null;
			}
		}
		return empty($this->page_errors);
	}

	/* Inserts a record and returns its new id. */
	public function insert_record($table, $data) {
		$cols = array_keys($data);
		$this->query("INSERT INTO $table (" . implode(', ', $cols) . ") VALUES (" . implode(', ', array_fill(0, count($cols), '?')) . ")", array_values($data));
		return $this->db()->lastInsertId();
	}

	public function update_record($table, $data, $where, $params) {
		if (empty($data)) {
			return;
		}
		$sets = array();
		foreach (array_keys($data) as $col) {
			$sets[] = "$col = ?";
		}
		$this->query("UPDATE $table SET " . implode(', ', $sets) . " WHERE " . implode(' AND ', $where), array_merge(array_values($data), $params));
	}

	/* Removes the uploaded files named in the file fields of the records about to be deleted. */
	public function delete_files($table, $fields, $where, $params) {
		if (empty($fields)) {
			return;
		}
		foreach ($this->query("SELECT " . implode(', ', $fields) . " FROM $table WHERE " . implode(' AND ', $where), $params)->fetchAll() as $row) {
			foreach ($row as $files) {
				foreach (array_filter(explode(',', (string)$files), 'strlen') as $file) {
					if (is_file($file)) {
						unlink($file);
					}
				}
			}
		}
	}

	/* Sends the records as a CSV download. */
	public function export_csv($records, $name) {
		header('Content-Type: text/csv; charset=utf-8');
		header('Content-Disposition: attachment; filename="' . $name . '.csv"');
		$out = fopen('php://output', 'w');
		if (!empty($records)) {
			fputcsv($out, array_keys($records[0]));
		}
		foreach ($records as $row) {
			fputcsv($out, $row);
		}
		fclose($out);
	}

	/* A page's export (?export=csv|pdf|word|excel|print): CSV and PDF of its records; Word and Excel get the
	   printable page as a .doc or .xls file, which both open; print shows the printable page. The page's export
	   settings give the layout, title, file name, hidden fields, the removal of links and of the sequence column,
	   and the paper size and orientation. */
	public function render_export($view, $data, $records, $settings = array()) {
		$settings = array_merge(array('layout' => 'info_layout.php', 'title' => $this->page_title, 'filename' => strtolower(str_replace('/', '-', PAGE_NAME)),
			'hidden' => array(), 'remove_links' => false, 'remove_sequence' => false, 'paper' => 'A4', 'orientation' => 'portrait'), $settings);
		$this->export_settings = $settings;
		$format = get_value('export', '');
		$name = str_replace(array('"', "\r", "\n", '/', '\\'), '-', (string)$settings['filename']);
		$hidden = array_flip($settings['hidden']);
		$records = array_map(function ($record) use ($hidden) { return array_diff_key($record, $hidden); }, $records);
		if ($format == 'csv') {
			return $this->export_csv($records, $name);
		}
		if ($format == 'pdf') {
			return $this->export_pdf($records, $name, $settings);
		}
		$files = array('word' => array('application/msword', 'doc'), 'excel' => array('application/vnd.ms-excel', 'xls'));
		if (isset($files[$format])) {
			header('Content-Type: ' . $files[$format][0] . '; charset=utf-8');
			header('Content-Disposition: attachment; filename="' . $name . '.' . $files[$format][1] . '"');
		}
		ob_start();
		$this->render_view($view, $data, is_file('app/views/layouts/' . $settings['layout']) ? $settings['layout'] : 'info_layout.php');
		$html = ob_get_clean();
		$columns = array_keys($hidden);
		if ($settings['remove_sequence']) {
			$columns[] = 'sno';
		}
		foreach ($columns as $field) {
			$field = preg_quote($field, '#');
			$html = preg_replace('#<(th|td|tr)\b[^>]*\b(?:class="td-' . $field . '"|data-field="' . $field . '")[^>]*>.*?</\1>#s', '', $html);
		}
		if ($settings['remove_links']) {
			$html = preg_replace('#<a\b[^>]*>(.*?)</a>#s', '$1', $html);
		}
		echo $html;
	}

	/* The records as a PDF: a plain text table in Courier under the title, on pages of the paper size and
	   orientation given (A3, A4, A5, Letter or Legal; A4 by default), 12 points a line. */
	public function export_pdf($records, $name, $settings) {
		$sizes = array('a3' => array(842, 1191), 'a4' => array(595, 842), 'a5' => array(420, 595), 'letter' => array(612, 792), 'legal' => array(612, 1008));
		$size = isset($sizes[strtolower($settings['paper'])]) ? $sizes[strtolower($settings['paper'])] : $sizes['a4'];
		if (strtolower($settings['orientation']) == 'landscape') {
			$size = array_reverse($size);
		}
		$rows = empty($records) ? array() : array_merge(array(array_keys($records[0])), array_map('array_values', $records));
		$widths = array();
		foreach ($rows as $row) {
			foreach ($row as $i => $value) {
				$widths[$i] = min(24, max(isset($widths[$i]) ? $widths[$i] : 1, strlen((string)$value)));
			}
		}
		$lines = $settings['title'] !== '' ? array($settings['title'], '') : array();
		foreach ($rows as $row) {
			$cells = array();
			foreach ($row as $i => $value) {
				$cells[] = str_pad(substr((string)$value, 0, $widths[$i]), $widths[$i]);
			}
			$lines[] = implode('  ', $cells);
		}
		$objects = array(1 => '<< /Type /Catalog /Pages 2 0 R >>', 3 => '<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>');
		$kids = array();
		foreach (array_chunk($lines ? $lines : array(''), (int)(($size[1] - 40) / 12)) as $page) {
			$text = 'BT /F1 8 Tf 12 TL 30 ' . ($size[1] - 22) . ' Td';
			foreach ($page as $line) {
				$line = @iconv('UTF-8', 'windows-1252//TRANSLIT', $line);
				$text .= ' (' . strtr((string)$line, array('\\' => '\\\\', '(' => '\\(', ')' => '\\)')) . ") '";
			}
			$text .= ' ET';
			$n = count($objects) + 2;
			$objects[$n] = '<< /Type /Page /Parent 2 0 R /MediaBox [0 0 ' . $size[0] . ' ' . $size[1] . '] /Resources << /Font << /F1 3 0 R >> >> /Contents ' . ($n + 1) . ' 0 R >>';
			$objects[$n + 1] = '<< /Length ' . strlen($text) . " >>\nstream\n$text\nendstream";
			$kids[] = "$n 0 R";
		}
		$objects[2] = '<< /Type /Pages /Kids [' . implode(' ', $kids) . '] /Count ' . count($kids) . ' >>';
		ksort($objects);
		$pdf = "%PDF-1.4\n";
		$offsets = array();
		foreach ($objects as $i => $object) {
			$offsets[] = strlen($pdf);
			$pdf .= "$i 0 obj\n$object\nendobj\n";
		}
		$xref = strlen($pdf);
		$pdf .= "xref\n0 " . (count($objects) + 1) . "\n0000000000 65535 f \n";
		foreach ($offsets as $offset) {
			$pdf .= sprintf("%010d 00000 n \n", $offset);
		}
		header('Content-Type: application/pdf');
		header('Content-Disposition: attachment; filename="' . $name . '.pdf"');
		echo $pdf . "trailer\n<< /Size " . (count($objects) + 1) . " /Root 1 0 R >>\nstartxref\n$xref\n%%EOF\n";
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
