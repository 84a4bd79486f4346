<?php
/* Page links of a list page; the page number comes from ?page_no=. */
class Pagination {
	public $total_records;
	public $per_page;
	public $page_no;

	function __construct($total_records, $per_page = MAX_RECORD_COUNT) {
		$this->total_records = (int)$total_records;
		$this->per_page = max(1, (int)$per_page);
		$this->page_no = isset($_GET['page_no']) ? max(1, (int)$_GET['page_no']) : 1;
	}

	/* The first record of the current page, for the LIMIT of the list query. */
	public function offset() {
		return ($this->page_no - 1) * $this->per_page;
	}

	/* The page links (previous and next only in the prevnext style), with the record count, the
	   choice of records per page and the list to jump to a page when those are shown. */
	public function render($show_count = false, $show_limit = false, $style = 'numericprevnext', $show_jump = false) {
		$count = (int)ceil($this->total_records / $this->per_page);
		$html = $show_count ? '<div class="record-count small text-muted">' . $this->total_records . ' records</div>' : '';
		$query = $_GET;
		unset($query['url']);
		if ($show_limit) {
			$html .= self::select('limit', array_unique(array(5, 10, 20, 50, 100, $this->per_page)), $this->per_page, $query);
		}
		if ($count < 2) {
			return $html;
		}
		if ($show_jump) {
			$html .= self::select('page_no', range(1, $count), $this->page_no, $query);
		}
		$links = array();
		if ($this->page_no > 1) {
			$links[] = array('&laquo;', $this->page_no - 1);
		}
		for ($i = 1; $i <= $count && $style != 'prevnext'; $i++) {
			$links[] = array($i, $i);
		}
		if ($this->page_no < $count) {
			$links[] = array('&raquo;', $this->page_no + 1, ' rel="next"');
		}
		$html .= '<ul class="pagination pagination-sm">';
		foreach ($links as $link) {
			$query['page_no'] = $link[1];
			$html .= '<li class="page-item' . ($link[0] === $this->page_no ? ' active' : '') . '"><a class="page-link" href="?' . htmlspecialchars(http_build_query($query)) . '"' . (isset($link[2]) ? $link[2] : '') . '>' . $link[0] . '</a></li>';
		}
		return $html . '</ul>';
	}

	/* A list that opens the page again with the value picked (and from its first page for a new limit). */
	private static function select($name, $values, $current, $query) {
		unset($query[$name], $query['page_no']);
		$html = '<form method="get" class="d-inline-block">';
		foreach ($query as $key => $value) {
			if (!is_array($value)) {
				$html .= '<input type="hidden" name="' . htmlspecialchars($key) . '" value="' . htmlspecialchars($value) . '">';
			}
		}
		$html .= '<select name="' . $name . '" class="custom-select custom-select-sm w-auto" onchange="this.form.submit()">';
		foreach ($values as $value) {
			$html .= '<option' . ($value == $current ? ' selected' : '') . '>' . $value . '</option>';
		}
		return $html . '</select></form>';
	}
}
