/* Inline edit of list cells (jQuery): a click (or double click, data-mode) on a cell opens a box with its value;
   Enter or Save posts it to the record's edit page (data-url) as an ajax request, Escape or Cancel closes the box. */
(function ($) {
	$.fn.editable = function () {
		return this.each(function () {
			var cell = $(this);
			cell.on(cell.data('mode') == 'dblclick' ? 'dblclick' : 'click', function (e) {
				if (cell.find('form').length) {
					return;
				}
				e.preventDefault();
				var shown = cell.html();
				var type = String(cell.data('type'));
				var box = type == 'textarea' ? $('<textarea class="form-control form-control-sm" rows="3"></textarea>')
					: $('<input class="form-control form-control-sm">').attr('type', /^(number|email|date|time|datetime-local|color|range|url)$/.test(type) ? type : 'text');
				var form = $('<form class="inline-edit-form"></form>').append(box.val(cell.attr('data-value')));
				if (cell.data('buttons') != 'none' && cell.data('buttons') !== false) {
					form.append('<button type="submit" class="btn btn-sm btn-primary">Save</button><button type="button" class="btn btn-sm btn-light inline-edit-cancel">Cancel</button>');
				}
				var close = function () { cell.html(shown); };
				form.on('click', function (ev) { ev.stopPropagation(); });
				form.find('.inline-edit-cancel').on('click', close);
				box.on('keydown', function (ev) {
					if (ev.key == 'Escape') {
						close();
					}
				});
				form.on('submit', function (ev) {
					ev.preventDefault();
					var data = {};
					data[cell.data('name')] = box.val();
					$.post(cell.data('url'), data, null, 'json').done(function (res) {
						if (res.status == 'ok') {
							cell.attr('data-value', box.val());
							shown = $('<div>').text(box.val()).html();
							close();
						} else {
							form.find('.inline-edit-error').remove();
							form.append($('<div class="inline-edit-error text-danger small"></div>').text((res.errors || []).join(' ')));
						}
					}).fail(close);
				});
				cell.html(form);
				box.trigger('focus');
			});
		});
	};
})(jQuery);
