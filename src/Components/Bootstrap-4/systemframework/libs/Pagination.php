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

	/* The page links, with the record count when $show_count is set. */
	public function render($show_count = false, $show_limit = false) {
		$count = (int)ceil($this->total_records / $this->per_page);
		$html = $show_count ? '<div class="record-count small text-muted">' . $this->total_records . ' records</div>' : '';
		if ($count < 2) {
			return $html;
		}
		$query = $_GET;
		unset($query['url']);
		$html .= '<ul class="pagination pagination-sm">';
		for ($i = 1; $i <= $count; $i++) {
			$query['page_no'] = $i;
			$html .= '<li class="page-item' . ($i == $this->page_no ? ' active' : '') . '"><a class="page-link" href="?' . htmlspecialchars(http_build_query($query)) . '">' . $i . '</a></li>';
		}
		return $html . '</ul>';
	}
}
