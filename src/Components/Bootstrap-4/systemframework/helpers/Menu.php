<?php
/* Menus and option lists: Menu::$lists[<name>] holds the links of a menu (path, label, icon, target, submenu)
   or the (value, label) pairs of an option list. */
class Menu {
	public static $lists = array();

	/* Writes a menu; with $type 'collapse' or 'accordion' sub menus are listed under their item, else they drop down. */
	public static function render($items, $class = 'navbar-nav', $type = '') {
		echo '<ul class="' . $class . '">';
		foreach ($items as $item) {
			$sub = !empty($item['submenu']);
			$target = $item['target'] != '' ? ' target="' . $item['target'] . '"' : '';
			if ($sub && $type == '') {
				echo '<li class="nav-item dropdown"><a class="nav-link dropdown-toggle" href="#" data-toggle="dropdown">' . $item['icon'] . ' ' . $item['label'] . '</a><div class="dropdown-menu">';
				foreach ($item['submenu'] as $s) {
					echo '<a class="dropdown-item" href="' . SITE_ADDR . $s['path'] . '">' . $s['icon'] . ' ' . $s['label'] . '</a>';
				}
				echo '</div></li>';
			} else {
				echo '<li class="nav-item"><a class="nav-link" href="' . SITE_ADDR . $item['path'] . '"' . $target . '>' . $item['icon'] . ' ' . $item['label'] . '</a>';
				if ($sub) {
					self::render($item['submenu'], 'nav flex-column ml-3', $type);
				}
				echo '</li>';
			}
		}
		echo '</ul>';
	}
}

__allmenulist
__allpagemenulist
